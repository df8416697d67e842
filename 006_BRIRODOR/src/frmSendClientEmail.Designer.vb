<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendClientEmail
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents lblMailServer As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtMailServer As System.Windows.Forms.TextBox
    Friend WithEvents grpSetting As System.Windows.Forms.GroupBox
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents lblBCC As System.Windows.Forms.Label
    Friend WithEvents lblCC As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtBCC As System.Windows.Forms.TextBox
    Friend WithEvents txtCC As System.Windows.Forms.TextBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents grpBody As System.Windows.Forms.GroupBox
    Friend WithEvents btnInsertVariable As Global.BRIRODOR.RoundedButton
    Friend WithEvents btnSave As Global.BRIRODOR.RoundedButton
    Friend WithEvents btnSend As Global.BRIRODOR.RoundedButton
    Friend WithEvents btnSendTest As Global.BRIRODOR.RoundedButton
    Friend WithEvents btnClose As Global.BRIRODOR.RoundedButton
    Friend WithEvents pctHelp As System.Windows.Forms.PictureBox
    Friend WithEvents radDelivery As System.Windows.Forms.RadioButton
    Friend WithEvents radPickup As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSMTPPort As System.Windows.Forms.TextBox
    Friend WithEvents chbUseSSL As System.Windows.Forms.CheckBox
    Friend WithEvents mnuInsertParcelNr As ToolStripMenuItem
    Friend WithEvents mnuInsertCODAmount As ToolStripMenuItem
    Friend WithEvents mnuInsertPickupDate As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents mnuInsertSenderName As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents mnuInsertConsigName As ToolStripMenuItem
    Friend WithEvents mnuInsertConsigAddress As ToolStripMenuItem
    Friend WithEvents mnuInsertConsigZipcode As ToolStripMenuItem
    Friend WithEvents mnuInsertConsigCity As ToolStripMenuItem
    Friend WithEvents mnuInsertConsigCountry As ToolStripMenuItem
    Friend WithEvents cmnuInsertVariable As ContextMenuStrip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendClientEmail))
        Me.btnClose = New BRIRODOR.RoundedButton()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.lblMailServer = New System.Windows.Forms.Label()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.txtMailServer = New System.Windows.Forms.TextBox()
        Me.grpSetting = New System.Windows.Forms.GroupBox()
        Me.chbUseSSL = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSMTPPort = New System.Windows.Forms.TextBox()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.txtBCC = New System.Windows.Forms.TextBox()
        Me.txtCC = New System.Windows.Forms.TextBox()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.lblBCC = New System.Windows.Forms.Label()
        Me.lblCC = New System.Windows.Forms.Label()
        Me.txtBody = New System.Windows.Forms.TextBox()
        Me.grpBody = New System.Windows.Forms.GroupBox()
        Me.radPickup = New System.Windows.Forms.RadioButton()
        Me.btnInsertVariable = New BRIRODOR.RoundedButton()
        Me.cmnuInsertVariable = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuInsertParcelNr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsertCODAmount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsertPickupDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInsertSenderName = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInsertConsigName = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsertConsigAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsertConsigZipcode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsertConsigCity = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsertConsigCountry = New System.Windows.Forms.ToolStripMenuItem()
        Me.radDelivery = New System.Windows.Forms.RadioButton()
        Me.btnSave = New BRIRODOR.RoundedButton()
        Me.btnSend = New BRIRODOR.RoundedButton()
        Me.btnSendTest = New BRIRODOR.RoundedButton()
        Me.pctHelp = New System.Windows.Forms.PictureBox()
        Me.grpSetting.SuspendLayout()
        Me.grpBody.SuspendLayout()
        Me.cmnuInsertVariable.SuspendLayout()
        CType(Me.pctHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        '
        'lblFrom
        '
        Me.lblFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        resources.ApplyResources(Me.lblFrom, "lblFrom")
        Me.lblFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblFrom.Name = "lblFrom"
        '
        'lblMailServer
        '
        Me.lblMailServer.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        resources.ApplyResources(Me.lblMailServer, "lblMailServer")
        Me.lblMailServer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblMailServer.Name = "lblMailServer"
        '
        'txtUserName
        '
        Me.txtUserName.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtUserName, "txtUserName")
        Me.txtUserName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtUserName.Name = "txtUserName"
        '
        'txtMailServer
        '
        Me.txtMailServer.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtMailServer, "txtMailServer")
        Me.txtMailServer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtMailServer.Name = "txtMailServer"
        '
        'grpSetting
        '
        Me.grpSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.grpSetting.Controls.Add(Me.chbUseSSL)
        Me.grpSetting.Controls.Add(Me.Label1)
        Me.grpSetting.Controls.Add(Me.txtSMTPPort)
        Me.grpSetting.Controls.Add(Me.txtSubject)
        Me.grpSetting.Controls.Add(Me.txtBCC)
        Me.grpSetting.Controls.Add(Me.txtCC)
        Me.grpSetting.Controls.Add(Me.txtFrom)
        Me.grpSetting.Controls.Add(Me.txtPassword)
        Me.grpSetting.Controls.Add(Me.lblSubject)
        Me.grpSetting.Controls.Add(Me.lblPassword)
        Me.grpSetting.Controls.Add(Me.lblUserName)
        Me.grpSetting.Controls.Add(Me.lblBCC)
        Me.grpSetting.Controls.Add(Me.lblCC)
        Me.grpSetting.Controls.Add(Me.lblFrom)
        Me.grpSetting.Controls.Add(Me.lblMailServer)
        Me.grpSetting.Controls.Add(Me.txtUserName)
        Me.grpSetting.Controls.Add(Me.txtMailServer)
        resources.ApplyResources(Me.grpSetting, "grpSetting")
        Me.grpSetting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.grpSetting.Name = "grpSetting"
        Me.grpSetting.TabStop = False
        '
        'chbUseSSL
        '
        resources.ApplyResources(Me.chbUseSSL, "chbUseSSL")
        Me.chbUseSSL.Name = "chbUseSSL"
        Me.chbUseSSL.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtSMTPPort
        '
        Me.txtSMTPPort.BackColor = System.Drawing.Color.White
        Me.txtSMTPPort.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtSMTPPort, "txtSMTPPort")
        Me.txtSMTPPort.Name = "txtSMTPPort"
        '
        'txtSubject
        '
        Me.txtSubject.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtSubject, "txtSubject")
        Me.txtSubject.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtSubject.Name = "txtSubject"
        '
        'txtBCC
        '
        Me.txtBCC.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtBCC, "txtBCC")
        Me.txtBCC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtBCC.Name = "txtBCC"
        '
        'txtCC
        '
        Me.txtCC.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCC, "txtCC")
        Me.txtCC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtCC.Name = "txtCC"
        '
        'txtFrom
        '
        Me.txtFrom.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtFrom, "txtFrom")
        Me.txtFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtFrom.Name = "txtFrom"
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtPassword.Name = "txtPassword"
        '
        'lblSubject
        '
        Me.lblSubject.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        resources.ApplyResources(Me.lblSubject, "lblSubject")
        Me.lblSubject.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblSubject.Name = "lblSubject"
        '
        'lblPassword
        '
        Me.lblPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        resources.ApplyResources(Me.lblPassword, "lblPassword")
        Me.lblPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblPassword.Name = "lblPassword"
        '
        'lblUserName
        '
        Me.lblUserName.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        resources.ApplyResources(Me.lblUserName, "lblUserName")
        Me.lblUserName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblUserName.Name = "lblUserName"
        '
        'lblBCC
        '
        Me.lblBCC.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        resources.ApplyResources(Me.lblBCC, "lblBCC")
        Me.lblBCC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblBCC.Name = "lblBCC"
        '
        'lblCC
        '
        Me.lblCC.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        resources.ApplyResources(Me.lblCC, "lblCC")
        Me.lblCC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblCC.Name = "lblCC"
        '
        'txtBody
        '
        Me.txtBody.AcceptsReturn = True
        Me.txtBody.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtBody, "txtBody")
        Me.txtBody.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtBody.Name = "txtBody"
        '
        'grpBody
        '
        Me.grpBody.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.grpBody.Controls.Add(Me.radPickup)
        Me.grpBody.Controls.Add(Me.btnInsertVariable)
        Me.grpBody.Controls.Add(Me.radDelivery)
        Me.grpBody.Controls.Add(Me.txtBody)
        resources.ApplyResources(Me.grpBody, "grpBody")
        Me.grpBody.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.grpBody.Name = "grpBody"
        Me.grpBody.TabStop = False
        '
        'radPickup
        '
        Me.radPickup.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        resources.ApplyResources(Me.radPickup, "radPickup")
        Me.radPickup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.radPickup.Name = "radPickup"
        Me.radPickup.UseVisualStyleBackColor = False
        '
        'btnInsertVariable
        '
        Me.btnInsertVariable.ContextMenuStrip = Me.cmnuInsertVariable
        resources.ApplyResources(Me.btnInsertVariable, "btnInsertVariable")
        Me.btnInsertVariable.Name = "btnInsertVariable"
        '
        'cmnuInsertVariable
        '
        Me.cmnuInsertVariable.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsertParcelNr, Me.mnuInsertCODAmount, Me.mnuInsertPickupDate, Me.ToolStripMenuItem1, Me.mnuInsertSenderName, Me.ToolStripMenuItem2, Me.mnuInsertConsigName, Me.mnuInsertConsigAddress, Me.mnuInsertConsigZipcode, Me.mnuInsertConsigCity, Me.mnuInsertConsigCountry})
        Me.cmnuInsertVariable.Name = "cmnuInsertVariable"
        resources.ApplyResources(Me.cmnuInsertVariable, "cmnuInsertVariable")
        '
        'mnuInsertParcelNr
        '
        Me.mnuInsertParcelNr.Name = "mnuInsertParcelNr"
        resources.ApplyResources(Me.mnuInsertParcelNr, "mnuInsertParcelNr")
        Me.mnuInsertParcelNr.Tag = "#ParcelNr#"
        '
        'mnuInsertCODAmount
        '
        Me.mnuInsertCODAmount.Name = "mnuInsertCODAmount"
        resources.ApplyResources(Me.mnuInsertCODAmount, "mnuInsertCODAmount")
        Me.mnuInsertCODAmount.Tag = "#COD#"
        '
        'mnuInsertPickupDate
        '
        Me.mnuInsertPickupDate.Name = "mnuInsertPickupDate"
        resources.ApplyResources(Me.mnuInsertPickupDate, "mnuInsertPickupDate")
        Me.mnuInsertPickupDate.Tag = "#PickupDate#"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'mnuInsertSenderName
        '
        Me.mnuInsertSenderName.Name = "mnuInsertSenderName"
        resources.ApplyResources(Me.mnuInsertSenderName, "mnuInsertSenderName")
        Me.mnuInsertSenderName.Tag = "#From_Name#"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'mnuInsertConsigName
        '
        Me.mnuInsertConsigName.Name = "mnuInsertConsigName"
        resources.ApplyResources(Me.mnuInsertConsigName, "mnuInsertConsigName")
        Me.mnuInsertConsigName.Tag = "#To_Name#"
        '
        'mnuInsertConsigAddress
        '
        Me.mnuInsertConsigAddress.Name = "mnuInsertConsigAddress"
        resources.ApplyResources(Me.mnuInsertConsigAddress, "mnuInsertConsigAddress")
        Me.mnuInsertConsigAddress.Tag = "#To_Address#"
        '
        'mnuInsertConsigZipcode
        '
        Me.mnuInsertConsigZipcode.Name = "mnuInsertConsigZipcode"
        resources.ApplyResources(Me.mnuInsertConsigZipcode, "mnuInsertConsigZipcode")
        Me.mnuInsertConsigZipcode.Tag = "#To_Zipcode#"
        '
        'mnuInsertConsigCity
        '
        Me.mnuInsertConsigCity.Name = "mnuInsertConsigCity"
        resources.ApplyResources(Me.mnuInsertConsigCity, "mnuInsertConsigCity")
        Me.mnuInsertConsigCity.Tag = "#To_City#"
        '
        'mnuInsertConsigCountry
        '
        Me.mnuInsertConsigCountry.Name = "mnuInsertConsigCountry"
        resources.ApplyResources(Me.mnuInsertConsigCountry, "mnuInsertConsigCountry")
        Me.mnuInsertConsigCountry.Tag = "#To_Country#"
        '
        'radDelivery
        '
        Me.radDelivery.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.radDelivery.Checked = True
        resources.ApplyResources(Me.radDelivery, "radDelivery")
        Me.radDelivery.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.radDelivery.Name = "radDelivery"
        Me.radDelivery.TabStop = True
        Me.radDelivery.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        '
        'btnSend
        '
        resources.ApplyResources(Me.btnSend, "btnSend")
        Me.btnSend.Name = "btnSend"
        '
        'btnSendTest
        '
        resources.ApplyResources(Me.btnSendTest, "btnSendTest")
        Me.btnSendTest.Name = "btnSendTest"
        '
        'pctHelp
        '
        Me.pctHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pctHelp.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.pctHelp, "pctHelp")
        Me.pctHelp.Name = "pctHelp"
        Me.pctHelp.TabStop = False
        '
        'frmSendClientEmail
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Controls.Add(Me.pctHelp)
        Me.Controls.Add(Me.btnSendTest)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grpBody)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.grpSetting)
        Me.Controls.Add(Me.btnClose)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = My.Resources.Resources.BRIRODORIcon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSendClientEmail"
        Me.ShowInTaskbar = False
        Me.grpSetting.ResumeLayout(False)
        Me.grpSetting.PerformLayout()
        Me.grpBody.ResumeLayout(False)
        Me.grpBody.PerformLayout()
        Me.cmnuInsertVariable.ResumeLayout(False)
        CType(Me.pctHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
