Partial Class frmDataImport
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataImport))
        Me.pdocLL = New System.Drawing.Printing.PrintDocument()
        Me.ppdLabelList = New System.Windows.Forms.PrintPreviewDialog()
        Me.dlgPrint = New System.Windows.Forms.PrintDialog()
        Me.pnlIntro = New System.Windows.Forms.Panel()
        Me.chbQImport = New System.Windows.Forms.CheckBox()
        Me.btnDelSet = New BRIRODOR.RoundedButton()
        Me.lstSettings = New System.Windows.Forms.ListBox()
        Me.lblSavedSettings = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.pnlType = New System.Windows.Forms.Panel()
        Me.pnlTypeDB = New System.Windows.Forms.Panel()
        Me.pnlTypeDB2 = New System.Windows.Forms.Panel()
        Me.lnkPathDB = New System.Windows.Forms.Label()
        Me.lblTypeDBNr2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlTypeDB4 = New System.Windows.Forms.Panel()
        Me.cmbTable = New System.Windows.Forms.ComboBox()
        Me.lblTypeDBNr4 = New System.Windows.Forms.Label()
        Me.lblTable = New System.Windows.Forms.Label()
        Me.pnlTypeDB3 = New System.Windows.Forms.Panel()
        Me.lblTypeDBNr3 = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.btnConnect = New BRIRODOR.RoundedButton()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.pnlTypeTXT = New System.Windows.Forms.Panel()
        Me.pnlTypeTXT3A = New System.Windows.Forms.Panel()
        Me.btnTypeTXTGetFiles = New BRIRODOR.RoundedButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAutoImportFolder = New System.Windows.Forms.TextBox()
        Me.lblAutoImportPattern = New System.Windows.Forms.Label()
        Me.btnAutoImportFolder = New BRIRODOR.RoundedButton()
        Me.lblAutoImportFolder = New System.Windows.Forms.Label()
        Me.txtAutoImportPattern = New System.Windows.Forms.TextBox()
        Me.pnlTypeTXT2 = New System.Windows.Forms.Panel()
        Me.radTypeTXTA = New System.Windows.Forms.RadioButton()
        Me.radTypeTXTM = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlTypeTXT3M = New System.Windows.Forms.Panel()
        Me.lnkPathTXT = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlTypeTXT4 = New System.Windows.Forms.Panel()
        Me.cmbCodePage = New System.Windows.Forms.ComboBox()
        Me.chbNoHeader = New System.Windows.Forms.CheckBox()
        Me.lblSplitChar = New System.Windows.Forms.Label()
        Me.lblCodePage = New System.Windows.Forms.Label()
        Me.txtSample = New System.Windows.Forms.TextBox()
        Me.lblNr3 = New System.Windows.Forms.Label()
        Me.txtSplitChar = New System.Windows.Forms.TextBox()
        Me.pnlTypeTXT4_Fix = New System.Windows.Forms.Panel()
        Me.chbHasFooter_Fix = New System.Windows.Forms.CheckBox()
        Me.numFirstRecord = New System.Windows.Forms.NumericUpDown()
        Me.lblFirstRowToImport = New System.Windows.Forms.Label()
        Me.cmbCodePage_Fix = New System.Windows.Forms.ComboBox()
        Me.chbHasHeader_Fix = New System.Windows.Forms.CheckBox()
        Me.lblCodePage_Fix = New System.Windows.Forms.Label()
        Me.txtSample_Fix = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.pnlSender = New System.Windows.Forms.Panel()
        Me.cmbSHouseNumberInfo = New System.Windows.Forms.ComboBox()
        Me.lblSHouseNumberInfo = New System.Windows.Forms.Label()
        Me.cmbSHouseNumber = New System.Windows.Forms.ComboBox()
        Me.lblSHouseNumber = New System.Windows.Forms.Label()
        Me.cmbSEmail = New System.Windows.Forms.ComboBox()
        Me.lblSEmail = New System.Windows.Forms.Label()
        Me.cmbSPhone = New System.Windows.Forms.ComboBox()
        Me.lblSPhone = New System.Windows.Forms.Label()
        Me.btnSFromClientDB = New BRIRODOR.RoundedButton()
        Me.lblSMatchCode = New System.Windows.Forms.Label()
        Me.cmbSContact = New System.Windows.Forms.ComboBox()
        Me.lblSContact = New System.Windows.Forms.Label()
        Me.cmbSCountry = New System.Windows.Forms.ComboBox()
        Me.lblSCountry = New System.Windows.Forms.Label()
        Me.cmbSZip = New System.Windows.Forms.ComboBox()
        Me.lblSZip = New System.Windows.Forms.Label()
        Me.cmbSCity = New System.Windows.Forms.ComboBox()
        Me.lblSCity = New System.Windows.Forms.Label()
        Me.cmbSAddress = New System.Windows.Forms.ComboBox()
        Me.lblSAddress = New System.Windows.Forms.Label()
        Me.lblSTitle = New System.Windows.Forms.Label()
        Me.cmbSName = New System.Windows.Forms.ComboBox()
        Me.lblSName = New System.Windows.Forms.Label()
        Me.cmbSMatchCode = New System.Windows.Forms.ComboBox()
        Me.pnlProcess = New System.Windows.Forms.Panel()
        Me.pnlProcIn = New System.Windows.Forms.Panel()
        Me.grpConsig = New System.Windows.Forms.GroupBox()
        Me.txtPCHouseNumberInfo = New System.Windows.Forms.TextBox()
        Me.lblPCHouseNumberInfo = New System.Windows.Forms.Label()
        Me.txtPCHouseNumber = New System.Windows.Forms.TextBox()
        Me.lblPCHouseNumber = New System.Windows.Forms.Label()
        Me.txtPCPhone = New System.Windows.Forms.TextBox()
        Me.lblPCPhone = New System.Windows.Forms.Label()
        Me.btnPCContactError = New BRIRODOR.RoundedButton()
        Me.txtPCEmail = New System.Windows.Forms.TextBox()
        Me.lblPCEmail = New System.Windows.Forms.Label()
        Me.txtPCContact = New System.Windows.Forms.TextBox()
        Me.txtPCCountry = New System.Windows.Forms.TextBox()
        Me.txtPCZip = New System.Windows.Forms.TextBox()
        Me.txtPCCity = New System.Windows.Forms.TextBox()
        Me.txtPCAddress = New System.Windows.Forms.TextBox()
        Me.txtPCName = New System.Windows.Forms.TextBox()
        Me.txtPCMatchCode = New System.Windows.Forms.TextBox()
        Me.lblPCMatchCode = New System.Windows.Forms.Label()
        Me.lblPCContact = New System.Windows.Forms.Label()
        Me.lblPCCountry = New System.Windows.Forms.Label()
        Me.lblPCZip = New System.Windows.Forms.Label()
        Me.lblPCCity = New System.Windows.Forms.Label()
        Me.lblPCAddress = New System.Windows.Forms.Label()
        Me.lblPCName = New System.Windows.Forms.Label()
        Me.grpParcel = New System.Windows.Forms.GroupBox()
        Me.txtPSenderIdentityCardNumber = New System.Windows.Forms.TextBox()
        Me.lblPSenderIdentityCardNumber = New System.Windows.Forms.Label()
        Me.txtPCount = New System.Windows.Forms.TextBox()
        Me.lblPCount = New System.Windows.Forms.Label()
        Me.txtPClientNr = New System.Windows.Forms.TextBox()
        Me.lblPClientNr = New System.Windows.Forms.Label()
        Me.btnPServError = New BRIRODOR.RoundedButton()
        Me.txtPServices = New System.Windows.Forms.TextBox()
        Me.lblPServices = New System.Windows.Forms.Label()
        Me.txtPClientRef = New System.Windows.Forms.TextBox()
        Me.txtPCodRef = New System.Windows.Forms.TextBox()
        Me.txtPCod = New System.Windows.Forms.TextBox()
        Me.txtPWeight = New System.Windows.Forms.TextBox()
        Me.txtPContent = New System.Windows.Forms.TextBox()
        Me.lblPCodRef = New System.Windows.Forms.Label()
        Me.lblPClientRef = New System.Windows.Forms.Label()
        Me.lblPCod = New System.Windows.Forms.Label()
        Me.lblPWeight = New System.Windows.Forms.Label()
        Me.lblPContent = New System.Windows.Forms.Label()
        Me.grpSender = New System.Windows.Forms.GroupBox()
        Me.txtPSHouseNumberInfo = New System.Windows.Forms.TextBox()
        Me.lblPSHouseNumberInfo = New System.Windows.Forms.Label()
        Me.txtPSHouseNumber = New System.Windows.Forms.TextBox()
        Me.lblPSHouseNumber = New System.Windows.Forms.Label()
        Me.btnPSContactError = New BRIRODOR.RoundedButton()
        Me.txtPSEmail = New System.Windows.Forms.TextBox()
        Me.lblPSEmail = New System.Windows.Forms.Label()
        Me.txtPSPhone = New System.Windows.Forms.TextBox()
        Me.lblPSPhone = New System.Windows.Forms.Label()
        Me.txtPSContact = New System.Windows.Forms.TextBox()
        Me.txtPSCountry = New System.Windows.Forms.TextBox()
        Me.txtPSZip = New System.Windows.Forms.TextBox()
        Me.txtPSCity = New System.Windows.Forms.TextBox()
        Me.txtPSAddress = New System.Windows.Forms.TextBox()
        Me.txtPSName = New System.Windows.Forms.TextBox()
        Me.txtPSMatchCode = New System.Windows.Forms.TextBox()
        Me.lblPSMatchCode = New System.Windows.Forms.Label()
        Me.lblPSContact = New System.Windows.Forms.Label()
        Me.lblPSCountry = New System.Windows.Forms.Label()
        Me.lblPSZip = New System.Windows.Forms.Label()
        Me.lblPSCity = New System.Windows.Forms.Label()
        Me.lblPSAddress = New System.Windows.Forms.Label()
        Me.lblPSName = New System.Windows.Forms.Label()
        Me.vsbPreview = New System.Windows.Forms.VScrollBar()
        Me.pnlFinish = New System.Windows.Forms.Panel()
        Me.lblFinish = New System.Windows.Forms.Label()
        Me.grpAfterImport = New System.Windows.Forms.GroupBox()
        Me.chbPrintAfterImport = New System.Windows.Forms.CheckBox()
        Me.chbFoldersByDate = New System.Windows.Forms.CheckBox()
        Me.lblSaveSettings = New System.Windows.Forms.Label()
        Me.btnChangeFolder = New BRIRODOR.RoundedButton()
        Me.txtSaveFolder = New System.Windows.Forms.TextBox()
        Me.chbMove = New System.Windows.Forms.CheckBox()
        Me.chbDelete = New System.Windows.Forms.CheckBox()
        Me.pnlClientData = New System.Windows.Forms.Panel()
        Me.cmbHouseNumberInfo = New System.Windows.Forms.ComboBox()
        Me.lblHouseNumberInfo = New System.Windows.Forms.Label()
        Me.cmbHouseNumber = New System.Windows.Forms.ComboBox()
        Me.lblHouseNumber = New System.Windows.Forms.Label()
        Me.cmbCCod = New System.Windows.Forms.ComboBox()
        Me.lblCCod = New System.Windows.Forms.Label()
        Me.cmbSMS = New System.Windows.Forms.ComboBox()
        Me.lblSMS = New System.Windows.Forms.Label()
        Me.cmbPhone = New System.Windows.Forms.ComboBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.cmbEmail = New System.Windows.Forms.ComboBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.cmbMatchCode = New System.Windows.Forms.ComboBox()
        Me.lblMatchCode = New System.Windows.Forms.Label()
        Me.cmbContact = New System.Windows.Forms.ComboBox()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.cmbCountry = New System.Windows.Forms.ComboBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.cmbZip = New System.Windows.Forms.ComboBox()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.cmbCity = New System.Windows.Forms.ComboBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.cmbAddress = New System.Windows.Forms.ComboBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblConsig = New System.Windows.Forms.Label()
        Me.cmbName = New System.Windows.Forms.ComboBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.pctHelp = New System.Windows.Forms.PictureBox()
        Me.pnlClientDataCtrl = New System.Windows.Forms.Panel()
        Me.lblPHouseNumberInfo = New System.Windows.Forms.Label()
        Me.txtPHouseNumberInfo = New System.Windows.Forms.TextBox()
        Me.lblPHouseNumber = New System.Windows.Forms.Label()
        Me.txtPHouseNumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPSMS = New System.Windows.Forms.TextBox()
        Me.lblPPhone = New System.Windows.Forms.Label()
        Me.lblPEmail = New System.Windows.Forms.Label()
        Me.lblPMatchCode = New System.Windows.Forms.Label()
        Me.lblPContact = New System.Windows.Forms.Label()
        Me.lblPCountry = New System.Windows.Forms.Label()
        Me.lblPZip = New System.Windows.Forms.Label()
        Me.lblPCity = New System.Windows.Forms.Label()
        Me.lblPAddress = New System.Windows.Forms.Label()
        Me.lblClientDataCtrl = New System.Windows.Forms.Label()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.txtPEmail = New System.Windows.Forms.TextBox()
        Me.txtPPhone = New System.Windows.Forms.TextBox()
        Me.txtPContact = New System.Windows.Forms.TextBox()
        Me.txtPCountry = New System.Windows.Forms.TextBox()
        Me.txtPZip = New System.Windows.Forms.TextBox()
        Me.txtPCity = New System.Windows.Forms.TextBox()
        Me.txtPAddress = New System.Windows.Forms.TextBox()
        Me.txtPName = New System.Windows.Forms.TextBox()
        Me.txtPMatchCode = New System.Windows.Forms.TextBox()
        Me.pnlParcel = New System.Windows.Forms.Panel()
        Me.cmbSenderIdentityCardNumber = New System.Windows.Forms.ComboBox()
        Me.lblSenderIdentityCardNumber = New System.Windows.Forms.Label()
        Me.pnlClientNr = New System.Windows.Forms.Panel()
        Me.txtRemain = New System.Windows.Forms.TextBox()
        Me.lblRemain = New System.Windows.Forms.Label()
        Me.lblClientNr = New System.Windows.Forms.Label()
        Me.cmbClientNr = New System.Windows.Forms.ComboBox()
        Me.cmbServices = New System.Windows.Forms.ComboBox()
        Me.lblServices = New System.Windows.Forms.Label()
        Me.chbCodOnlyToFirst = New System.Windows.Forms.CheckBox()
        Me.cmbClientRef = New System.Windows.Forms.ComboBox()
        Me.lblClientRef = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.cmbCodRef = New System.Windows.Forms.ComboBox()
        Me.lblCodRef = New System.Windows.Forms.Label()
        Me.cmbCod = New System.Windows.Forms.ComboBox()
        Me.lblCod = New System.Windows.Forms.Label()
        Me.cmbWeight = New System.Windows.Forms.ComboBox()
        Me.lblWeight = New System.Windows.Forms.Label()
        Me.cmbContent = New System.Windows.Forms.ComboBox()
        Me.lblContent = New System.Windows.Forms.Label()
        Me.lblPTitle = New System.Windows.Forms.Label()
        Me.cmbCount = New System.Windows.Forms.ComboBox()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.pnlConsig = New System.Windows.Forms.Panel()
        Me.cmbCHouseNumberInfo = New System.Windows.Forms.ComboBox()
        Me.lblCHouseNumberInfo = New System.Windows.Forms.Label()
        Me.cmbCHouseNumber = New System.Windows.Forms.ComboBox()
        Me.lblCHouseNumber = New System.Windows.Forms.Label()
        Me.cmbCPhone = New System.Windows.Forms.ComboBox()
        Me.lblCPhone = New System.Windows.Forms.Label()
        Me.lblCSMS = New System.Windows.Forms.Label()
        Me.cmbCSMS = New System.Windows.Forms.ComboBox()
        Me.cmbCEmail = New System.Windows.Forms.ComboBox()
        Me.lblCEmail = New System.Windows.Forms.Label()
        Me.btnCFromClientDB = New BRIRODOR.RoundedButton()
        Me.cmbCMatchCode = New System.Windows.Forms.ComboBox()
        Me.lblCMachCode = New System.Windows.Forms.Label()
        Me.cmbCContact = New System.Windows.Forms.ComboBox()
        Me.lblCContact = New System.Windows.Forms.Label()
        Me.cmbCCountry = New System.Windows.Forms.ComboBox()
        Me.lblCCountry = New System.Windows.Forms.Label()
        Me.cmbCZip = New System.Windows.Forms.ComboBox()
        Me.lblCZip = New System.Windows.Forms.Label()
        Me.cmbCCity = New System.Windows.Forms.ComboBox()
        Me.lblCCity = New System.Windows.Forms.Label()
        Me.cmbCAddress = New System.Windows.Forms.ComboBox()
        Me.lblCAddress = New System.Windows.Forms.Label()
        Me.lblCTitle = New System.Windows.Forms.Label()
        Me.cmbCName = New System.Windows.Forms.ComboBox()
        Me.lblCName = New System.Windows.Forms.Label()
        Me.btnCancel = New BRIRODOR.RoundedButton()
        Me.btnNext = New BRIRODOR.RoundedButton()
        Me.btnPrev = New BRIRODOR.RoundedButton()
        Me.btnSkip = New BRIRODOR.RoundedButton()
        Me.pnlIntro.SuspendLayout()
        Me.pnlType.SuspendLayout()
        Me.pnlTypeDB.SuspendLayout()
        Me.pnlTypeDB2.SuspendLayout()
        Me.pnlTypeDB4.SuspendLayout()
        Me.pnlTypeDB3.SuspendLayout()
        Me.pnlTypeTXT.SuspendLayout()
        Me.pnlTypeTXT3A.SuspendLayout()
        Me.pnlTypeTXT2.SuspendLayout()
        Me.pnlTypeTXT3M.SuspendLayout()
        Me.pnlTypeTXT4.SuspendLayout()
        Me.pnlTypeTXT4_Fix.SuspendLayout()
        CType(Me.numFirstRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlSender.SuspendLayout()
        Me.pnlProcess.SuspendLayout()
        Me.pnlProcIn.SuspendLayout()
        Me.grpConsig.SuspendLayout()
        Me.grpParcel.SuspendLayout()
        Me.grpSender.SuspendLayout()
        Me.pnlFinish.SuspendLayout()
        Me.grpAfterImport.SuspendLayout()
        Me.pnlClientData.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlClientDataCtrl.SuspendLayout()
        Me.pnlParcel.SuspendLayout()
        Me.pnlClientNr.SuspendLayout()
        Me.pnlConsig.SuspendLayout()
        Me.SuspendLayout()
        '
        'pdocLL
        '
        Me.pdocLL.DocumentName = "BRIRODOR Connect - Label List"
        '
        'ppdLabelList
        '
        resources.ApplyResources(Me.ppdLabelList, "ppdLabelList")
        Me.ppdLabelList.Document = Me.pdocLL
        Me.ppdLabelList.Name = "ppdLabelList"
        '
        'dlgPrint
        '
        Me.dlgPrint.AllowPrintToFile = False
        Me.dlgPrint.Document = Me.pdocLL
        '
        'pnlIntro
        '
        resources.ApplyResources(Me.pnlIntro, "pnlIntro")
        Me.pnlIntro.Controls.Add(Me.chbQImport)
        Me.pnlIntro.Controls.Add(Me.btnDelSet)
        Me.pnlIntro.Controls.Add(Me.lstSettings)
        Me.pnlIntro.Controls.Add(Me.lblSavedSettings)
        Me.pnlIntro.Controls.Add(Me.lblInfo)
        Me.pnlIntro.Name = "pnlIntro"
        '
        'chbQImport
        '
        resources.ApplyResources(Me.chbQImport, "chbQImport")
        Me.chbQImport.Name = "chbQImport"
        '
        'btnDelSet
        '
        Me.btnDelSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.btnDelSet, "btnDelSet")
        Me.btnDelSet.ForeColor = System.Drawing.Color.White
        Me.btnDelSet.Name = "btnDelSet"
        Me.btnDelSet.Radius = 20
        Me.btnDelSet.UseVisualStyleBackColor = False
        '
        'lstSettings
        '
        Me.lstSettings.BackColor = System.Drawing.Color.White
        Me.lstSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.lstSettings, "lstSettings")
        Me.lstSettings.Name = "lstSettings"
        Me.lstSettings.Sorted = True
        '
        'lblSavedSettings
        '
        resources.ApplyResources(Me.lblSavedSettings, "lblSavedSettings")
        Me.lblSavedSettings.Name = "lblSavedSettings"
        '
        'lblInfo
        '
        resources.ApplyResources(Me.lblInfo, "lblInfo")
        Me.lblInfo.Name = "lblInfo"
        '
        'pnlType
        '
        Me.pnlType.Controls.Add(Me.pnlTypeDB)
        Me.pnlType.Controls.Add(Me.pnlTypeTXT)
        Me.pnlType.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.pnlType, "pnlType")
        Me.pnlType.Name = "pnlType"
        '
        'pnlTypeDB
        '
        Me.pnlTypeDB.Controls.Add(Me.pnlTypeDB2)
        Me.pnlTypeDB.Controls.Add(Me.pnlTypeDB4)
        Me.pnlTypeDB.Controls.Add(Me.pnlTypeDB3)
        resources.ApplyResources(Me.pnlTypeDB, "pnlTypeDB")
        Me.pnlTypeDB.Name = "pnlTypeDB"
        '
        'pnlTypeDB2
        '
        Me.pnlTypeDB2.Controls.Add(Me.lnkPathDB)
        Me.pnlTypeDB2.Controls.Add(Me.lblTypeDBNr2)
        Me.pnlTypeDB2.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.pnlTypeDB2, "pnlTypeDB2")
        Me.pnlTypeDB2.Name = "pnlTypeDB2"
        '
        'lnkPathDB
        '
        Me.lnkPathDB.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.lnkPathDB, "lnkPathDB")
        Me.lnkPathDB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lnkPathDB.Name = "lnkPathDB"
        '
        'lblTypeDBNr2
        '
        resources.ApplyResources(Me.lblTypeDBNr2, "lblTypeDBNr2")
        Me.lblTypeDBNr2.BackColor = System.Drawing.Color.Transparent
        Me.lblTypeDBNr2.Name = "lblTypeDBNr2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'pnlTypeDB4
        '
        Me.pnlTypeDB4.Controls.Add(Me.cmbTable)
        Me.pnlTypeDB4.Controls.Add(Me.lblTypeDBNr4)
        Me.pnlTypeDB4.Controls.Add(Me.lblTable)
        resources.ApplyResources(Me.pnlTypeDB4, "pnlTypeDB4")
        Me.pnlTypeDB4.Name = "pnlTypeDB4"
        '
        'cmbTable
        '
        Me.cmbTable.BackColor = System.Drawing.Color.White
        Me.cmbTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTable.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbTable, "cmbTable")
        Me.cmbTable.Items.AddRange(New Object() {resources.GetString("cmbTable.Items"), resources.GetString("cmbTable.Items1")})
        Me.cmbTable.Name = "cmbTable"
        Me.cmbTable.Sorted = True
        '
        'lblTypeDBNr4
        '
        resources.ApplyResources(Me.lblTypeDBNr4, "lblTypeDBNr4")
        Me.lblTypeDBNr4.BackColor = System.Drawing.Color.Transparent
        Me.lblTypeDBNr4.Name = "lblTypeDBNr4"
        '
        'lblTable
        '
        resources.ApplyResources(Me.lblTable, "lblTable")
        Me.lblTable.Name = "lblTable"
        '
        'pnlTypeDB3
        '
        Me.pnlTypeDB3.Controls.Add(Me.lblTypeDBNr3)
        Me.pnlTypeDB3.Controls.Add(Me.lblUser)
        Me.pnlTypeDB3.Controls.Add(Me.btnConnect)
        Me.pnlTypeDB3.Controls.Add(Me.txtPassword)
        Me.pnlTypeDB3.Controls.Add(Me.txtUser)
        Me.pnlTypeDB3.Controls.Add(Me.lblPassword)
        resources.ApplyResources(Me.pnlTypeDB3, "pnlTypeDB3")
        Me.pnlTypeDB3.Name = "pnlTypeDB3"
        '
        'lblTypeDBNr3
        '
        resources.ApplyResources(Me.lblTypeDBNr3, "lblTypeDBNr3")
        Me.lblTypeDBNr3.BackColor = System.Drawing.Color.Transparent
        Me.lblTypeDBNr3.Name = "lblTypeDBNr3"
        '
        'lblUser
        '
        resources.ApplyResources(Me.lblUser, "lblUser")
        Me.lblUser.Name = "lblUser"
        '
        'btnConnect
        '
        Me.btnConnect.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.btnConnect, "btnConnect")
        Me.btnConnect.ForeColor = System.Drawing.Color.White
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Radius = 20
        Me.btnConnect.UseVisualStyleBackColor = False
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.Color.White
        Me.txtPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        '
        'txtUser
        '
        Me.txtUser.BackColor = System.Drawing.Color.White
        Me.txtUser.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtUser, "txtUser")
        Me.txtUser.Name = "txtUser"
        '
        'lblPassword
        '
        resources.ApplyResources(Me.lblPassword, "lblPassword")
        Me.lblPassword.Name = "lblPassword"
        '
        'pnlTypeTXT
        '
        Me.pnlTypeTXT.Controls.Add(Me.pnlTypeTXT3A)
        Me.pnlTypeTXT.Controls.Add(Me.pnlTypeTXT2)
        Me.pnlTypeTXT.Controls.Add(Me.pnlTypeTXT3M)
        Me.pnlTypeTXT.Controls.Add(Me.pnlTypeTXT4)
        Me.pnlTypeTXT.Controls.Add(Me.pnlTypeTXT4_Fix)
        resources.ApplyResources(Me.pnlTypeTXT, "pnlTypeTXT")
        Me.pnlTypeTXT.Name = "pnlTypeTXT"
        '
        'pnlTypeTXT3A
        '
        Me.pnlTypeTXT3A.Controls.Add(Me.btnTypeTXTGetFiles)
        Me.pnlTypeTXT3A.Controls.Add(Me.Label8)
        Me.pnlTypeTXT3A.Controls.Add(Me.txtAutoImportFolder)
        Me.pnlTypeTXT3A.Controls.Add(Me.lblAutoImportPattern)
        Me.pnlTypeTXT3A.Controls.Add(Me.btnAutoImportFolder)
        Me.pnlTypeTXT3A.Controls.Add(Me.lblAutoImportFolder)
        Me.pnlTypeTXT3A.Controls.Add(Me.txtAutoImportPattern)
        resources.ApplyResources(Me.pnlTypeTXT3A, "pnlTypeTXT3A")
        Me.pnlTypeTXT3A.Name = "pnlTypeTXT3A"
        '
        'btnTypeTXTGetFiles
        '
        Me.btnTypeTXTGetFiles.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.btnTypeTXTGetFiles, "btnTypeTXTGetFiles")
        Me.btnTypeTXTGetFiles.ForeColor = System.Drawing.Color.White
        Me.btnTypeTXTGetFiles.Name = "btnTypeTXTGetFiles"
        Me.btnTypeTXTGetFiles.Radius = 20
        Me.btnTypeTXTGetFiles.UseVisualStyleBackColor = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'txtAutoImportFolder
        '
        Me.txtAutoImportFolder.BackColor = System.Drawing.Color.White
        Me.txtAutoImportFolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtAutoImportFolder, "txtAutoImportFolder")
        Me.txtAutoImportFolder.Name = "txtAutoImportFolder"
        Me.txtAutoImportFolder.ReadOnly = True
        '
        'lblAutoImportPattern
        '
        resources.ApplyResources(Me.lblAutoImportPattern, "lblAutoImportPattern")
        Me.lblAutoImportPattern.Name = "lblAutoImportPattern"
        '
        'btnAutoImportFolder
        '
        Me.btnAutoImportFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.btnAutoImportFolder, "btnAutoImportFolder")
        Me.btnAutoImportFolder.ForeColor = System.Drawing.Color.White
        Me.btnAutoImportFolder.Name = "btnAutoImportFolder"
        Me.btnAutoImportFolder.Radius = 20
        Me.btnAutoImportFolder.UseVisualStyleBackColor = False
        '
        'lblAutoImportFolder
        '
        resources.ApplyResources(Me.lblAutoImportFolder, "lblAutoImportFolder")
        Me.lblAutoImportFolder.Name = "lblAutoImportFolder"
        '
        'txtAutoImportPattern
        '
        Me.txtAutoImportPattern.BackColor = System.Drawing.Color.White
        Me.txtAutoImportPattern.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtAutoImportPattern, "txtAutoImportPattern")
        Me.txtAutoImportPattern.Name = "txtAutoImportPattern"
        '
        'pnlTypeTXT2
        '
        Me.pnlTypeTXT2.Controls.Add(Me.radTypeTXTA)
        Me.pnlTypeTXT2.Controls.Add(Me.radTypeTXTM)
        Me.pnlTypeTXT2.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.pnlTypeTXT2, "pnlTypeTXT2")
        Me.pnlTypeTXT2.Name = "pnlTypeTXT2"
        '
        'radTypeTXTA
        '
        resources.ApplyResources(Me.radTypeTXTA, "radTypeTXTA")
        Me.radTypeTXTA.Name = "radTypeTXTA"
        Me.radTypeTXTA.TabStop = True
        Me.radTypeTXTA.UseVisualStyleBackColor = True
        '
        'radTypeTXTM
        '
        resources.ApplyResources(Me.radTypeTXTM, "radTypeTXTM")
        Me.radTypeTXTM.Name = "radTypeTXTM"
        Me.radTypeTXTM.TabStop = True
        Me.radTypeTXTM.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'pnlTypeTXT3M
        '
        Me.pnlTypeTXT3M.Controls.Add(Me.lnkPathTXT)
        Me.pnlTypeTXT3M.Controls.Add(Me.Label4)
        Me.pnlTypeTXT3M.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.pnlTypeTXT3M, "pnlTypeTXT3M")
        Me.pnlTypeTXT3M.Name = "pnlTypeTXT3M"
        '
        'lnkPathTXT
        '
        Me.lnkPathTXT.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.lnkPathTXT, "lnkPathTXT")
        Me.lnkPathTXT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lnkPathTXT.Name = "lnkPathTXT"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'pnlTypeTXT4
        '
        Me.pnlTypeTXT4.Controls.Add(Me.cmbCodePage)
        Me.pnlTypeTXT4.Controls.Add(Me.chbNoHeader)
        Me.pnlTypeTXT4.Controls.Add(Me.lblSplitChar)
        Me.pnlTypeTXT4.Controls.Add(Me.lblCodePage)
        Me.pnlTypeTXT4.Controls.Add(Me.txtSample)
        Me.pnlTypeTXT4.Controls.Add(Me.lblNr3)
        Me.pnlTypeTXT4.Controls.Add(Me.txtSplitChar)
        resources.ApplyResources(Me.pnlTypeTXT4, "pnlTypeTXT4")
        Me.pnlTypeTXT4.Name = "pnlTypeTXT4"
        '
        'cmbCodePage
        '
        Me.cmbCodePage.BackColor = System.Drawing.Color.White
        Me.cmbCodePage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCodePage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCodePage, "cmbCodePage")
        Me.cmbCodePage.Items.AddRange(New Object() {resources.GetString("cmbCodePage.Items"), resources.GetString("cmbCodePage.Items1")})
        Me.cmbCodePage.Name = "cmbCodePage"
        Me.cmbCodePage.Sorted = True
        '
        'chbNoHeader
        '
        resources.ApplyResources(Me.chbNoHeader, "chbNoHeader")
        Me.chbNoHeader.Name = "chbNoHeader"
        '
        'lblSplitChar
        '
        resources.ApplyResources(Me.lblSplitChar, "lblSplitChar")
        Me.lblSplitChar.Name = "lblSplitChar"
        '
        'lblCodePage
        '
        resources.ApplyResources(Me.lblCodePage, "lblCodePage")
        Me.lblCodePage.Name = "lblCodePage"
        '
        'txtSample
        '
        Me.txtSample.BackColor = System.Drawing.Color.White
        Me.txtSample.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtSample, "txtSample")
        Me.txtSample.Name = "txtSample"
        Me.txtSample.ReadOnly = True
        '
        'lblNr3
        '
        resources.ApplyResources(Me.lblNr3, "lblNr3")
        Me.lblNr3.Name = "lblNr3"
        '
        'txtSplitChar
        '
        Me.txtSplitChar.BackColor = System.Drawing.Color.White
        Me.txtSplitChar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtSplitChar, "txtSplitChar")
        Me.txtSplitChar.Name = "txtSplitChar"
        '
        'pnlTypeTXT4_Fix
        '
        Me.pnlTypeTXT4_Fix.Controls.Add(Me.chbHasFooter_Fix)
        Me.pnlTypeTXT4_Fix.Controls.Add(Me.numFirstRecord)
        Me.pnlTypeTXT4_Fix.Controls.Add(Me.lblFirstRowToImport)
        Me.pnlTypeTXT4_Fix.Controls.Add(Me.cmbCodePage_Fix)
        Me.pnlTypeTXT4_Fix.Controls.Add(Me.chbHasHeader_Fix)
        Me.pnlTypeTXT4_Fix.Controls.Add(Me.lblCodePage_Fix)
        Me.pnlTypeTXT4_Fix.Controls.Add(Me.txtSample_Fix)
        Me.pnlTypeTXT4_Fix.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.pnlTypeTXT4_Fix, "pnlTypeTXT4_Fix")
        Me.pnlTypeTXT4_Fix.Name = "pnlTypeTXT4_Fix"
        '
        'chbHasFooter_Fix
        '
        resources.ApplyResources(Me.chbHasFooter_Fix, "chbHasFooter_Fix")
        Me.chbHasFooter_Fix.Name = "chbHasFooter_Fix"
        '
        'numFirstRecord
        '
        Me.numFirstRecord.BackColor = System.Drawing.Color.White
        Me.numFirstRecord.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.numFirstRecord, "numFirstRecord")
        Me.numFirstRecord.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.numFirstRecord.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numFirstRecord.Name = "numFirstRecord"
        Me.numFirstRecord.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblFirstRowToImport
        '
        resources.ApplyResources(Me.lblFirstRowToImport, "lblFirstRowToImport")
        Me.lblFirstRowToImport.Name = "lblFirstRowToImport"
        '
        'cmbCodePage_Fix
        '
        Me.cmbCodePage_Fix.BackColor = System.Drawing.Color.White
        Me.cmbCodePage_Fix.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCodePage_Fix.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCodePage_Fix, "cmbCodePage_Fix")
        Me.cmbCodePage_Fix.Items.AddRange(New Object() {resources.GetString("cmbCodePage_Fix.Items"), resources.GetString("cmbCodePage_Fix.Items1")})
        Me.cmbCodePage_Fix.Name = "cmbCodePage_Fix"
        Me.cmbCodePage_Fix.Sorted = True
        '
        'chbHasHeader_Fix
        '
        resources.ApplyResources(Me.chbHasHeader_Fix, "chbHasHeader_Fix")
        Me.chbHasHeader_Fix.Name = "chbHasHeader_Fix"
        '
        'lblCodePage_Fix
        '
        resources.ApplyResources(Me.lblCodePage_Fix, "lblCodePage_Fix")
        Me.lblCodePage_Fix.Name = "lblCodePage_Fix"
        '
        'txtSample_Fix
        '
        Me.txtSample_Fix.BackColor = System.Drawing.Color.White
        Me.txtSample_Fix.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtSample_Fix, "txtSample_Fix")
        Me.txtSample_Fix.Name = "txtSample_Fix"
        Me.txtSample_Fix.ReadOnly = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblType)
        Me.Panel1.Controls.Add(Me.cmbType)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'lblType
        '
        resources.ApplyResources(Me.lblType, "lblType")
        Me.lblType.Name = "lblType"
        '
        'cmbType
        '
        Me.cmbType.BackColor = System.Drawing.Color.White
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbType, "cmbType")
        Me.cmbType.Items.AddRange(New Object() {resources.GetString("cmbType.Items"), resources.GetString("cmbType.Items1"), resources.GetString("cmbType.Items2")})
        Me.cmbType.Name = "cmbType"
        '
        'pnlSender
        '
        resources.ApplyResources(Me.pnlSender, "pnlSender")
        Me.pnlSender.Controls.Add(Me.cmbSHouseNumberInfo)
        Me.pnlSender.Controls.Add(Me.lblSHouseNumberInfo)
        Me.pnlSender.Controls.Add(Me.cmbSHouseNumber)
        Me.pnlSender.Controls.Add(Me.lblSHouseNumber)
        Me.pnlSender.Controls.Add(Me.cmbSEmail)
        Me.pnlSender.Controls.Add(Me.lblSEmail)
        Me.pnlSender.Controls.Add(Me.cmbSPhone)
        Me.pnlSender.Controls.Add(Me.lblSPhone)
        Me.pnlSender.Controls.Add(Me.btnSFromClientDB)
        Me.pnlSender.Controls.Add(Me.lblSMatchCode)
        Me.pnlSender.Controls.Add(Me.cmbSContact)
        Me.pnlSender.Controls.Add(Me.lblSContact)
        Me.pnlSender.Controls.Add(Me.cmbSCountry)
        Me.pnlSender.Controls.Add(Me.lblSCountry)
        Me.pnlSender.Controls.Add(Me.cmbSZip)
        Me.pnlSender.Controls.Add(Me.lblSZip)
        Me.pnlSender.Controls.Add(Me.cmbSCity)
        Me.pnlSender.Controls.Add(Me.lblSCity)
        Me.pnlSender.Controls.Add(Me.cmbSAddress)
        Me.pnlSender.Controls.Add(Me.lblSAddress)
        Me.pnlSender.Controls.Add(Me.lblSTitle)
        Me.pnlSender.Controls.Add(Me.cmbSName)
        Me.pnlSender.Controls.Add(Me.lblSName)
        Me.pnlSender.Controls.Add(Me.cmbSMatchCode)
        Me.pnlSender.Name = "pnlSender"
        '
        'cmbSHouseNumberInfo
        '
        Me.cmbSHouseNumberInfo.BackColor = System.Drawing.Color.White
        Me.cmbSHouseNumberInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbSHouseNumberInfo, "cmbSHouseNumberInfo")
        Me.cmbSHouseNumberInfo.Items.AddRange(New Object() {resources.GetString("cmbSHouseNumberInfo.Items"), resources.GetString("cmbSHouseNumberInfo.Items1")})
        Me.cmbSHouseNumberInfo.Name = "cmbSHouseNumberInfo"
        '
        'lblSHouseNumberInfo
        '
        resources.ApplyResources(Me.lblSHouseNumberInfo, "lblSHouseNumberInfo")
        Me.lblSHouseNumberInfo.Name = "lblSHouseNumberInfo"
        '
        'cmbSHouseNumber
        '
        Me.cmbSHouseNumber.BackColor = System.Drawing.Color.White
        Me.cmbSHouseNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbSHouseNumber, "cmbSHouseNumber")
        Me.cmbSHouseNumber.Items.AddRange(New Object() {resources.GetString("cmbSHouseNumber.Items"), resources.GetString("cmbSHouseNumber.Items1")})
        Me.cmbSHouseNumber.Name = "cmbSHouseNumber"
        '
        'lblSHouseNumber
        '
        resources.ApplyResources(Me.lblSHouseNumber, "lblSHouseNumber")
        Me.lblSHouseNumber.Name = "lblSHouseNumber"
        '
        'cmbSEmail
        '
        Me.cmbSEmail.BackColor = System.Drawing.Color.White
        Me.cmbSEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbSEmail, "cmbSEmail")
        Me.cmbSEmail.Items.AddRange(New Object() {resources.GetString("cmbSEmail.Items"), resources.GetString("cmbSEmail.Items1")})
        Me.cmbSEmail.Name = "cmbSEmail"
        '
        'lblSEmail
        '
        resources.ApplyResources(Me.lblSEmail, "lblSEmail")
        Me.lblSEmail.Name = "lblSEmail"
        '
        'cmbSPhone
        '
        Me.cmbSPhone.BackColor = System.Drawing.Color.White
        Me.cmbSPhone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbSPhone, "cmbSPhone")
        Me.cmbSPhone.Items.AddRange(New Object() {resources.GetString("cmbSPhone.Items"), resources.GetString("cmbSPhone.Items1")})
        Me.cmbSPhone.Name = "cmbSPhone"
        '
        'lblSPhone
        '
        resources.ApplyResources(Me.lblSPhone, "lblSPhone")
        Me.lblSPhone.Name = "lblSPhone"
        '
        'btnSFromClientDB
        '
        Me.btnSFromClientDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.btnSFromClientDB, "btnSFromClientDB")
        Me.btnSFromClientDB.ForeColor = System.Drawing.Color.White
        Me.btnSFromClientDB.Name = "btnSFromClientDB"
        Me.btnSFromClientDB.Radius = 20
        Me.btnSFromClientDB.UseVisualStyleBackColor = False
        '
        'lblSMatchCode
        '
        resources.ApplyResources(Me.lblSMatchCode, "lblSMatchCode")
        Me.lblSMatchCode.Name = "lblSMatchCode"
        '
        'cmbSContact
        '
        Me.cmbSContact.BackColor = System.Drawing.Color.White
        Me.cmbSContact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbSContact, "cmbSContact")
        Me.cmbSContact.Items.AddRange(New Object() {resources.GetString("cmbSContact.Items"), resources.GetString("cmbSContact.Items1")})
        Me.cmbSContact.Name = "cmbSContact"
        '
        'lblSContact
        '
        resources.ApplyResources(Me.lblSContact, "lblSContact")
        Me.lblSContact.Name = "lblSContact"
        '
        'cmbSCountry
        '
        Me.cmbSCountry.BackColor = System.Drawing.Color.White
        Me.cmbSCountry.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbSCountry, "cmbSCountry")
        Me.cmbSCountry.Items.AddRange(New Object() {resources.GetString("cmbSCountry.Items"), resources.GetString("cmbSCountry.Items1")})
        Me.cmbSCountry.Name = "cmbSCountry"
        '
        'lblSCountry
        '
        resources.ApplyResources(Me.lblSCountry, "lblSCountry")
        Me.lblSCountry.Name = "lblSCountry"
        '
        'cmbSZip
        '
        Me.cmbSZip.BackColor = System.Drawing.Color.White
        Me.cmbSZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbSZip, "cmbSZip")
        Me.cmbSZip.Items.AddRange(New Object() {resources.GetString("cmbSZip.Items"), resources.GetString("cmbSZip.Items1")})
        Me.cmbSZip.Name = "cmbSZip"
        '
        'lblSZip
        '
        resources.ApplyResources(Me.lblSZip, "lblSZip")
        Me.lblSZip.Name = "lblSZip"
        '
        'cmbSCity
        '
        Me.cmbSCity.BackColor = System.Drawing.Color.White
        Me.cmbSCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbSCity, "cmbSCity")
        Me.cmbSCity.Items.AddRange(New Object() {resources.GetString("cmbSCity.Items"), resources.GetString("cmbSCity.Items1")})
        Me.cmbSCity.Name = "cmbSCity"
        '
        'lblSCity
        '
        resources.ApplyResources(Me.lblSCity, "lblSCity")
        Me.lblSCity.Name = "lblSCity"
        '
        'cmbSAddress
        '
        Me.cmbSAddress.BackColor = System.Drawing.Color.White
        Me.cmbSAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbSAddress, "cmbSAddress")
        Me.cmbSAddress.Items.AddRange(New Object() {resources.GetString("cmbSAddress.Items"), resources.GetString("cmbSAddress.Items1")})
        Me.cmbSAddress.Name = "cmbSAddress"
        '
        'lblSAddress
        '
        resources.ApplyResources(Me.lblSAddress, "lblSAddress")
        Me.lblSAddress.Name = "lblSAddress"
        '
        'lblSTitle
        '
        resources.ApplyResources(Me.lblSTitle, "lblSTitle")
        Me.lblSTitle.Name = "lblSTitle"
        '
        'cmbSName
        '
        Me.cmbSName.BackColor = System.Drawing.Color.White
        Me.cmbSName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbSName, "cmbSName")
        Me.cmbSName.Items.AddRange(New Object() {resources.GetString("cmbSName.Items"), resources.GetString("cmbSName.Items1")})
        Me.cmbSName.Name = "cmbSName"
        '
        'lblSName
        '
        resources.ApplyResources(Me.lblSName, "lblSName")
        Me.lblSName.Name = "lblSName"
        '
        'cmbSMatchCode
        '
        Me.cmbSMatchCode.BackColor = System.Drawing.Color.White
        Me.cmbSMatchCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbSMatchCode, "cmbSMatchCode")
        Me.cmbSMatchCode.Items.AddRange(New Object() {resources.GetString("cmbSMatchCode.Items"), resources.GetString("cmbSMatchCode.Items1")})
        Me.cmbSMatchCode.Name = "cmbSMatchCode"
        '
        'pnlProcess
        '
        resources.ApplyResources(Me.pnlProcess, "pnlProcess")
        Me.pnlProcess.Controls.Add(Me.pnlProcIn)
        Me.pnlProcess.Controls.Add(Me.vsbPreview)
        Me.pnlProcess.Name = "pnlProcess"
        '
        'pnlProcIn
        '
        Me.pnlProcIn.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pnlProcIn.Controls.Add(Me.grpConsig)
        Me.pnlProcIn.Controls.Add(Me.grpParcel)
        Me.pnlProcIn.Controls.Add(Me.grpSender)
        Me.pnlProcIn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.pnlProcIn, "pnlProcIn")
        Me.pnlProcIn.Name = "pnlProcIn"
        '
        'grpConsig
        '
        Me.grpConsig.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.grpConsig.Controls.Add(Me.txtPCHouseNumberInfo)
        Me.grpConsig.Controls.Add(Me.lblPCHouseNumberInfo)
        Me.grpConsig.Controls.Add(Me.txtPCHouseNumber)
        Me.grpConsig.Controls.Add(Me.lblPCHouseNumber)
        Me.grpConsig.Controls.Add(Me.txtPCPhone)
        Me.grpConsig.Controls.Add(Me.lblPCPhone)
        Me.grpConsig.Controls.Add(Me.btnPCContactError)
        Me.grpConsig.Controls.Add(Me.txtPCEmail)
        Me.grpConsig.Controls.Add(Me.lblPCEmail)
        Me.grpConsig.Controls.Add(Me.txtPCContact)
        Me.grpConsig.Controls.Add(Me.txtPCCountry)
        Me.grpConsig.Controls.Add(Me.txtPCZip)
        Me.grpConsig.Controls.Add(Me.txtPCCity)
        Me.grpConsig.Controls.Add(Me.txtPCAddress)
        Me.grpConsig.Controls.Add(Me.txtPCName)
        Me.grpConsig.Controls.Add(Me.txtPCMatchCode)
        Me.grpConsig.Controls.Add(Me.lblPCMatchCode)
        Me.grpConsig.Controls.Add(Me.lblPCContact)
        Me.grpConsig.Controls.Add(Me.lblPCCountry)
        Me.grpConsig.Controls.Add(Me.lblPCZip)
        Me.grpConsig.Controls.Add(Me.lblPCCity)
        Me.grpConsig.Controls.Add(Me.lblPCAddress)
        Me.grpConsig.Controls.Add(Me.lblPCName)
        resources.ApplyResources(Me.grpConsig, "grpConsig")
        Me.grpConsig.Name = "grpConsig"
        Me.grpConsig.TabStop = False
        '
        'txtPCHouseNumberInfo
        '
        Me.txtPCHouseNumberInfo.BackColor = System.Drawing.Color.White
        Me.txtPCHouseNumberInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCHouseNumberInfo, "txtPCHouseNumberInfo")
        Me.txtPCHouseNumberInfo.Name = "txtPCHouseNumberInfo"
        '
        'lblPCHouseNumberInfo
        '
        resources.ApplyResources(Me.lblPCHouseNumberInfo, "lblPCHouseNumberInfo")
        Me.lblPCHouseNumberInfo.Name = "lblPCHouseNumberInfo"
        '
        'txtPCHouseNumber
        '
        Me.txtPCHouseNumber.BackColor = System.Drawing.Color.White
        Me.txtPCHouseNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCHouseNumber, "txtPCHouseNumber")
        Me.txtPCHouseNumber.Name = "txtPCHouseNumber"
        '
        'lblPCHouseNumber
        '
        resources.ApplyResources(Me.lblPCHouseNumber, "lblPCHouseNumber")
        Me.lblPCHouseNumber.Name = "lblPCHouseNumber"
        '
        'txtPCPhone
        '
        Me.txtPCPhone.BackColor = System.Drawing.Color.White
        Me.txtPCPhone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCPhone, "txtPCPhone")
        Me.txtPCPhone.Name = "txtPCPhone"
        '
        'lblPCPhone
        '
        resources.ApplyResources(Me.lblPCPhone, "lblPCPhone")
        Me.lblPCPhone.Name = "lblPCPhone"
        '
        'btnPCContactError
        '
        Me.btnPCContactError.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.btnPCContactError, "btnPCContactError")
        Me.btnPCContactError.ForeColor = System.Drawing.Color.White
        Me.btnPCContactError.Name = "btnPCContactError"
        Me.btnPCContactError.Radius = 20
        Me.btnPCContactError.UseVisualStyleBackColor = False
        '
        'txtPCEmail
        '
        Me.txtPCEmail.BackColor = System.Drawing.Color.White
        Me.txtPCEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCEmail, "txtPCEmail")
        Me.txtPCEmail.Name = "txtPCEmail"
        '
        'lblPCEmail
        '
        resources.ApplyResources(Me.lblPCEmail, "lblPCEmail")
        Me.lblPCEmail.Name = "lblPCEmail"
        '
        'txtPCContact
        '
        Me.txtPCContact.BackColor = System.Drawing.Color.White
        Me.txtPCContact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCContact, "txtPCContact")
        Me.txtPCContact.Name = "txtPCContact"
        '
        'txtPCCountry
        '
        Me.txtPCCountry.BackColor = System.Drawing.Color.White
        Me.txtPCCountry.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCCountry, "txtPCCountry")
        Me.txtPCCountry.Name = "txtPCCountry"
        '
        'txtPCZip
        '
        Me.txtPCZip.BackColor = System.Drawing.Color.White
        Me.txtPCZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCZip, "txtPCZip")
        Me.txtPCZip.Name = "txtPCZip"
        '
        'txtPCCity
        '
        Me.txtPCCity.BackColor = System.Drawing.Color.White
        Me.txtPCCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCCity, "txtPCCity")
        Me.txtPCCity.Name = "txtPCCity"
        '
        'txtPCAddress
        '
        Me.txtPCAddress.BackColor = System.Drawing.Color.White
        Me.txtPCAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCAddress, "txtPCAddress")
        Me.txtPCAddress.Name = "txtPCAddress"
        '
        'txtPCName
        '
        Me.txtPCName.BackColor = System.Drawing.Color.White
        Me.txtPCName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCName, "txtPCName")
        Me.txtPCName.Name = "txtPCName"
        '
        'txtPCMatchCode
        '
        Me.txtPCMatchCode.BackColor = System.Drawing.Color.White
        Me.txtPCMatchCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCMatchCode, "txtPCMatchCode")
        Me.txtPCMatchCode.Name = "txtPCMatchCode"
        '
        'lblPCMatchCode
        '
        resources.ApplyResources(Me.lblPCMatchCode, "lblPCMatchCode")
        Me.lblPCMatchCode.Name = "lblPCMatchCode"
        '
        'lblPCContact
        '
        resources.ApplyResources(Me.lblPCContact, "lblPCContact")
        Me.lblPCContact.Name = "lblPCContact"
        '
        'lblPCCountry
        '
        resources.ApplyResources(Me.lblPCCountry, "lblPCCountry")
        Me.lblPCCountry.Name = "lblPCCountry"
        '
        'lblPCZip
        '
        resources.ApplyResources(Me.lblPCZip, "lblPCZip")
        Me.lblPCZip.Name = "lblPCZip"
        '
        'lblPCCity
        '
        resources.ApplyResources(Me.lblPCCity, "lblPCCity")
        Me.lblPCCity.Name = "lblPCCity"
        '
        'lblPCAddress
        '
        resources.ApplyResources(Me.lblPCAddress, "lblPCAddress")
        Me.lblPCAddress.Name = "lblPCAddress"
        '
        'lblPCName
        '
        resources.ApplyResources(Me.lblPCName, "lblPCName")
        Me.lblPCName.Name = "lblPCName"
        '
        'grpParcel
        '
        Me.grpParcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.grpParcel.Controls.Add(Me.txtPSenderIdentityCardNumber)
        Me.grpParcel.Controls.Add(Me.lblPSenderIdentityCardNumber)
        Me.grpParcel.Controls.Add(Me.txtPCount)
        Me.grpParcel.Controls.Add(Me.lblPCount)
        Me.grpParcel.Controls.Add(Me.txtPClientNr)
        Me.grpParcel.Controls.Add(Me.lblPClientNr)
        Me.grpParcel.Controls.Add(Me.btnPServError)
        Me.grpParcel.Controls.Add(Me.txtPServices)
        Me.grpParcel.Controls.Add(Me.lblPServices)
        Me.grpParcel.Controls.Add(Me.txtPClientRef)
        Me.grpParcel.Controls.Add(Me.txtPCodRef)
        Me.grpParcel.Controls.Add(Me.txtPCod)
        Me.grpParcel.Controls.Add(Me.txtPWeight)
        Me.grpParcel.Controls.Add(Me.txtPContent)
        Me.grpParcel.Controls.Add(Me.lblPCodRef)
        Me.grpParcel.Controls.Add(Me.lblPClientRef)
        Me.grpParcel.Controls.Add(Me.lblPCod)
        Me.grpParcel.Controls.Add(Me.lblPWeight)
        Me.grpParcel.Controls.Add(Me.lblPContent)
        resources.ApplyResources(Me.grpParcel, "grpParcel")
        Me.grpParcel.Name = "grpParcel"
        Me.grpParcel.TabStop = False
        '
        'txtPSenderIdentityCardNumber
        '
        Me.txtPSenderIdentityCardNumber.BackColor = System.Drawing.Color.White
        Me.txtPSenderIdentityCardNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPSenderIdentityCardNumber, "txtPSenderIdentityCardNumber")
        Me.txtPSenderIdentityCardNumber.Name = "txtPSenderIdentityCardNumber"
        '
        'lblPSenderIdentityCardNumber
        '
        resources.ApplyResources(Me.lblPSenderIdentityCardNumber, "lblPSenderIdentityCardNumber")
        Me.lblPSenderIdentityCardNumber.Name = "lblPSenderIdentityCardNumber"
        '
        'txtPCount
        '
        Me.txtPCount.BackColor = System.Drawing.Color.White
        Me.txtPCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCount, "txtPCount")
        Me.txtPCount.Name = "txtPCount"
        '
        'lblPCount
        '
        resources.ApplyResources(Me.lblPCount, "lblPCount")
        Me.lblPCount.Name = "lblPCount"
        '
        'txtPClientNr
        '
        Me.txtPClientNr.BackColor = System.Drawing.Color.White
        Me.txtPClientNr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPClientNr, "txtPClientNr")
        Me.txtPClientNr.Name = "txtPClientNr"
        '
        'lblPClientNr
        '
        resources.ApplyResources(Me.lblPClientNr, "lblPClientNr")
        Me.lblPClientNr.Name = "lblPClientNr"
        '
        'btnPServError
        '
        Me.btnPServError.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.btnPServError, "btnPServError")
        Me.btnPServError.ForeColor = System.Drawing.Color.White
        Me.btnPServError.Name = "btnPServError"
        Me.btnPServError.Radius = 20
        Me.btnPServError.UseVisualStyleBackColor = False
        '
        'txtPServices
        '
        Me.txtPServices.BackColor = System.Drawing.Color.White
        Me.txtPServices.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPServices, "txtPServices")
        Me.txtPServices.Name = "txtPServices"
        '
        'lblPServices
        '
        resources.ApplyResources(Me.lblPServices, "lblPServices")
        Me.lblPServices.Name = "lblPServices"
        '
        'txtPClientRef
        '
        Me.txtPClientRef.BackColor = System.Drawing.Color.White
        Me.txtPClientRef.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPClientRef, "txtPClientRef")
        Me.txtPClientRef.Name = "txtPClientRef"
        '
        'txtPCodRef
        '
        Me.txtPCodRef.BackColor = System.Drawing.Color.White
        Me.txtPCodRef.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCodRef, "txtPCodRef")
        Me.txtPCodRef.Name = "txtPCodRef"
        '
        'txtPCod
        '
        Me.txtPCod.BackColor = System.Drawing.Color.White
        Me.txtPCod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCod, "txtPCod")
        Me.txtPCod.Name = "txtPCod"
        '
        'txtPWeight
        '
        Me.txtPWeight.BackColor = System.Drawing.Color.White
        Me.txtPWeight.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPWeight, "txtPWeight")
        Me.txtPWeight.Name = "txtPWeight"
        '
        'txtPContent
        '
        Me.txtPContent.BackColor = System.Drawing.Color.White
        Me.txtPContent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPContent, "txtPContent")
        Me.txtPContent.Name = "txtPContent"
        '
        'lblPCodRef
        '
        resources.ApplyResources(Me.lblPCodRef, "lblPCodRef")
        Me.lblPCodRef.Name = "lblPCodRef"
        '
        'lblPClientRef
        '
        resources.ApplyResources(Me.lblPClientRef, "lblPClientRef")
        Me.lblPClientRef.Name = "lblPClientRef"
        '
        'lblPCod
        '
        resources.ApplyResources(Me.lblPCod, "lblPCod")
        Me.lblPCod.Name = "lblPCod"
        '
        'lblPWeight
        '
        resources.ApplyResources(Me.lblPWeight, "lblPWeight")
        Me.lblPWeight.Name = "lblPWeight"
        '
        'lblPContent
        '
        resources.ApplyResources(Me.lblPContent, "lblPContent")
        Me.lblPContent.Name = "lblPContent"
        '
        'grpSender
        '
        Me.grpSender.Controls.Add(Me.txtPSHouseNumberInfo)
        Me.grpSender.Controls.Add(Me.lblPSHouseNumberInfo)
        Me.grpSender.Controls.Add(Me.txtPSHouseNumber)
        Me.grpSender.Controls.Add(Me.lblPSHouseNumber)
        Me.grpSender.Controls.Add(Me.btnPSContactError)
        Me.grpSender.Controls.Add(Me.txtPSEmail)
        Me.grpSender.Controls.Add(Me.lblPSEmail)
        Me.grpSender.Controls.Add(Me.txtPSPhone)
        Me.grpSender.Controls.Add(Me.lblPSPhone)
        Me.grpSender.Controls.Add(Me.txtPSContact)
        Me.grpSender.Controls.Add(Me.txtPSCountry)
        Me.grpSender.Controls.Add(Me.txtPSZip)
        Me.grpSender.Controls.Add(Me.txtPSCity)
        Me.grpSender.Controls.Add(Me.txtPSAddress)
        Me.grpSender.Controls.Add(Me.txtPSName)
        Me.grpSender.Controls.Add(Me.txtPSMatchCode)
        Me.grpSender.Controls.Add(Me.lblPSMatchCode)
        Me.grpSender.Controls.Add(Me.lblPSContact)
        Me.grpSender.Controls.Add(Me.lblPSCountry)
        Me.grpSender.Controls.Add(Me.lblPSZip)
        Me.grpSender.Controls.Add(Me.lblPSCity)
        Me.grpSender.Controls.Add(Me.lblPSAddress)
        Me.grpSender.Controls.Add(Me.lblPSName)
        resources.ApplyResources(Me.grpSender, "grpSender")
        Me.grpSender.Name = "grpSender"
        Me.grpSender.TabStop = False
        '
        'txtPSHouseNumberInfo
        '
        Me.txtPSHouseNumberInfo.BackColor = System.Drawing.Color.White
        Me.txtPSHouseNumberInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPSHouseNumberInfo, "txtPSHouseNumberInfo")
        Me.txtPSHouseNumberInfo.Name = "txtPSHouseNumberInfo"
        '
        'lblPSHouseNumberInfo
        '
        resources.ApplyResources(Me.lblPSHouseNumberInfo, "lblPSHouseNumberInfo")
        Me.lblPSHouseNumberInfo.Name = "lblPSHouseNumberInfo"
        '
        'txtPSHouseNumber
        '
        Me.txtPSHouseNumber.BackColor = System.Drawing.Color.White
        Me.txtPSHouseNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPSHouseNumber, "txtPSHouseNumber")
        Me.txtPSHouseNumber.Name = "txtPSHouseNumber"
        '
        'lblPSHouseNumber
        '
        resources.ApplyResources(Me.lblPSHouseNumber, "lblPSHouseNumber")
        Me.lblPSHouseNumber.Name = "lblPSHouseNumber"
        '
        'btnPSContactError
        '
        Me.btnPSContactError.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.btnPSContactError, "btnPSContactError")
        Me.btnPSContactError.ForeColor = System.Drawing.Color.White
        Me.btnPSContactError.Name = "btnPSContactError"
        Me.btnPSContactError.Radius = 20
        Me.btnPSContactError.UseVisualStyleBackColor = False
        '
        'txtPSEmail
        '
        Me.txtPSEmail.BackColor = System.Drawing.Color.White
        Me.txtPSEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPSEmail, "txtPSEmail")
        Me.txtPSEmail.Name = "txtPSEmail"
        '
        'lblPSEmail
        '
        resources.ApplyResources(Me.lblPSEmail, "lblPSEmail")
        Me.lblPSEmail.Name = "lblPSEmail"
        '
        'txtPSPhone
        '
        Me.txtPSPhone.BackColor = System.Drawing.Color.White
        Me.txtPSPhone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPSPhone, "txtPSPhone")
        Me.txtPSPhone.Name = "txtPSPhone"
        '
        'lblPSPhone
        '
        resources.ApplyResources(Me.lblPSPhone, "lblPSPhone")
        Me.lblPSPhone.Name = "lblPSPhone"
        '
        'txtPSContact
        '
        Me.txtPSContact.BackColor = System.Drawing.Color.White
        Me.txtPSContact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPSContact, "txtPSContact")
        Me.txtPSContact.Name = "txtPSContact"
        '
        'txtPSCountry
        '
        Me.txtPSCountry.BackColor = System.Drawing.Color.White
        Me.txtPSCountry.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPSCountry, "txtPSCountry")
        Me.txtPSCountry.Name = "txtPSCountry"
        '
        'txtPSZip
        '
        Me.txtPSZip.BackColor = System.Drawing.Color.White
        Me.txtPSZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPSZip, "txtPSZip")
        Me.txtPSZip.Name = "txtPSZip"
        '
        'txtPSCity
        '
        Me.txtPSCity.BackColor = System.Drawing.Color.White
        Me.txtPSCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPSCity, "txtPSCity")
        Me.txtPSCity.Name = "txtPSCity"
        '
        'txtPSAddress
        '
        Me.txtPSAddress.BackColor = System.Drawing.Color.White
        Me.txtPSAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPSAddress, "txtPSAddress")
        Me.txtPSAddress.Name = "txtPSAddress"
        '
        'txtPSName
        '
        Me.txtPSName.BackColor = System.Drawing.Color.White
        Me.txtPSName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPSName, "txtPSName")
        Me.txtPSName.Name = "txtPSName"
        '
        'txtPSMatchCode
        '
        Me.txtPSMatchCode.BackColor = System.Drawing.Color.White
        Me.txtPSMatchCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPSMatchCode, "txtPSMatchCode")
        Me.txtPSMatchCode.Name = "txtPSMatchCode"
        '
        'lblPSMatchCode
        '
        resources.ApplyResources(Me.lblPSMatchCode, "lblPSMatchCode")
        Me.lblPSMatchCode.Name = "lblPSMatchCode"
        '
        'lblPSContact
        '
        resources.ApplyResources(Me.lblPSContact, "lblPSContact")
        Me.lblPSContact.Name = "lblPSContact"
        '
        'lblPSCountry
        '
        resources.ApplyResources(Me.lblPSCountry, "lblPSCountry")
        Me.lblPSCountry.Name = "lblPSCountry"
        '
        'lblPSZip
        '
        resources.ApplyResources(Me.lblPSZip, "lblPSZip")
        Me.lblPSZip.Name = "lblPSZip"
        '
        'lblPSCity
        '
        resources.ApplyResources(Me.lblPSCity, "lblPSCity")
        Me.lblPSCity.Name = "lblPSCity"
        '
        'lblPSAddress
        '
        resources.ApplyResources(Me.lblPSAddress, "lblPSAddress")
        Me.lblPSAddress.Name = "lblPSAddress"
        '
        'lblPSName
        '
        resources.ApplyResources(Me.lblPSName, "lblPSName")
        Me.lblPSName.Name = "lblPSName"
        '
        'vsbPreview
        '
        resources.ApplyResources(Me.vsbPreview, "vsbPreview")
        Me.vsbPreview.Name = "vsbPreview"
        '
        'pnlFinish
        '
        resources.ApplyResources(Me.pnlFinish, "pnlFinish")
        Me.pnlFinish.Controls.Add(Me.lblFinish)
        Me.pnlFinish.Controls.Add(Me.grpAfterImport)
        Me.pnlFinish.Name = "pnlFinish"
        '
        'lblFinish
        '
        resources.ApplyResources(Me.lblFinish, "lblFinish")
        Me.lblFinish.Name = "lblFinish"
        '
        'grpAfterImport
        '
        Me.grpAfterImport.Controls.Add(Me.chbPrintAfterImport)
        Me.grpAfterImport.Controls.Add(Me.chbFoldersByDate)
        Me.grpAfterImport.Controls.Add(Me.lblSaveSettings)
        Me.grpAfterImport.Controls.Add(Me.btnChangeFolder)
        Me.grpAfterImport.Controls.Add(Me.txtSaveFolder)
        Me.grpAfterImport.Controls.Add(Me.chbMove)
        Me.grpAfterImport.Controls.Add(Me.chbDelete)
        resources.ApplyResources(Me.grpAfterImport, "grpAfterImport")
        Me.grpAfterImport.Name = "grpAfterImport"
        Me.grpAfterImport.TabStop = False
        '
        'chbPrintAfterImport
        '
        resources.ApplyResources(Me.chbPrintAfterImport, "chbPrintAfterImport")
        Me.chbPrintAfterImport.Name = "chbPrintAfterImport"
        '
        'chbFoldersByDate
        '
        resources.ApplyResources(Me.chbFoldersByDate, "chbFoldersByDate")
        Me.chbFoldersByDate.Name = "chbFoldersByDate"
        '
        'lblSaveSettings
        '
        resources.ApplyResources(Me.lblSaveSettings, "lblSaveSettings")
        Me.lblSaveSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSaveSettings.Name = "lblSaveSettings"
        '
        'btnChangeFolder
        '
        Me.btnChangeFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.btnChangeFolder, "btnChangeFolder")
        Me.btnChangeFolder.ForeColor = System.Drawing.Color.White
        Me.btnChangeFolder.Name = "btnChangeFolder"
        Me.btnChangeFolder.Radius = 20
        Me.btnChangeFolder.UseVisualStyleBackColor = False
        '
        'txtSaveFolder
        '
        Me.txtSaveFolder.BackColor = System.Drawing.Color.White
        Me.txtSaveFolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtSaveFolder, "txtSaveFolder")
        Me.txtSaveFolder.Name = "txtSaveFolder"
        Me.txtSaveFolder.ReadOnly = True
        '
        'chbMove
        '
        resources.ApplyResources(Me.chbMove, "chbMove")
        Me.chbMove.Name = "chbMove"
        '
        'chbDelete
        '
        resources.ApplyResources(Me.chbDelete, "chbDelete")
        Me.chbDelete.Name = "chbDelete"
        '
        'pnlClientData
        '
        resources.ApplyResources(Me.pnlClientData, "pnlClientData")
        Me.pnlClientData.Controls.Add(Me.cmbHouseNumberInfo)
        Me.pnlClientData.Controls.Add(Me.lblHouseNumberInfo)
        Me.pnlClientData.Controls.Add(Me.cmbHouseNumber)
        Me.pnlClientData.Controls.Add(Me.lblHouseNumber)
        Me.pnlClientData.Controls.Add(Me.cmbCCod)
        Me.pnlClientData.Controls.Add(Me.lblCCod)
        Me.pnlClientData.Controls.Add(Me.cmbSMS)
        Me.pnlClientData.Controls.Add(Me.lblSMS)
        Me.pnlClientData.Controls.Add(Me.cmbPhone)
        Me.pnlClientData.Controls.Add(Me.lblPhone)
        Me.pnlClientData.Controls.Add(Me.cmbEmail)
        Me.pnlClientData.Controls.Add(Me.lblEmail)
        Me.pnlClientData.Controls.Add(Me.cmbMatchCode)
        Me.pnlClientData.Controls.Add(Me.lblMatchCode)
        Me.pnlClientData.Controls.Add(Me.cmbContact)
        Me.pnlClientData.Controls.Add(Me.lblContact)
        Me.pnlClientData.Controls.Add(Me.cmbCountry)
        Me.pnlClientData.Controls.Add(Me.lblCountry)
        Me.pnlClientData.Controls.Add(Me.cmbZip)
        Me.pnlClientData.Controls.Add(Me.lblZip)
        Me.pnlClientData.Controls.Add(Me.cmbCity)
        Me.pnlClientData.Controls.Add(Me.lblCity)
        Me.pnlClientData.Controls.Add(Me.cmbAddress)
        Me.pnlClientData.Controls.Add(Me.lblAddress)
        Me.pnlClientData.Controls.Add(Me.lblConsig)
        Me.pnlClientData.Controls.Add(Me.cmbName)
        Me.pnlClientData.Controls.Add(Me.lblName)
        Me.pnlClientData.Name = "pnlClientData"
        '
        'cmbHouseNumberInfo
        '
        Me.cmbHouseNumberInfo.BackColor = System.Drawing.Color.White
        Me.cmbHouseNumberInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbHouseNumberInfo, "cmbHouseNumberInfo")
        Me.cmbHouseNumberInfo.Items.AddRange(New Object() {resources.GetString("cmbHouseNumberInfo.Items"), resources.GetString("cmbHouseNumberInfo.Items1")})
        Me.cmbHouseNumberInfo.Name = "cmbHouseNumberInfo"
        '
        'lblHouseNumberInfo
        '
        resources.ApplyResources(Me.lblHouseNumberInfo, "lblHouseNumberInfo")
        Me.lblHouseNumberInfo.Name = "lblHouseNumberInfo"
        '
        'cmbHouseNumber
        '
        Me.cmbHouseNumber.BackColor = System.Drawing.Color.White
        Me.cmbHouseNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbHouseNumber, "cmbHouseNumber")
        Me.cmbHouseNumber.Items.AddRange(New Object() {resources.GetString("cmbHouseNumber.Items"), resources.GetString("cmbHouseNumber.Items1")})
        Me.cmbHouseNumber.Name = "cmbHouseNumber"
        '
        'lblHouseNumber
        '
        resources.ApplyResources(Me.lblHouseNumber, "lblHouseNumber")
        Me.lblHouseNumber.Name = "lblHouseNumber"
        '
        'cmbCCod
        '
        Me.cmbCCod.BackColor = System.Drawing.Color.White
        Me.cmbCCod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCCod, "cmbCCod")
        Me.cmbCCod.Items.AddRange(New Object() {resources.GetString("cmbCCod.Items"), resources.GetString("cmbCCod.Items1")})
        Me.cmbCCod.Name = "cmbCCod"
        '
        'lblCCod
        '
        resources.ApplyResources(Me.lblCCod, "lblCCod")
        Me.lblCCod.Name = "lblCCod"
        '
        'cmbSMS
        '
        Me.cmbSMS.BackColor = System.Drawing.Color.White
        Me.cmbSMS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbSMS, "cmbSMS")
        Me.cmbSMS.Items.AddRange(New Object() {resources.GetString("cmbSMS.Items"), resources.GetString("cmbSMS.Items1")})
        Me.cmbSMS.Name = "cmbSMS"
        '
        'lblSMS
        '
        resources.ApplyResources(Me.lblSMS, "lblSMS")
        Me.lblSMS.Name = "lblSMS"
        '
        'cmbPhone
        '
        Me.cmbPhone.BackColor = System.Drawing.Color.White
        Me.cmbPhone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbPhone, "cmbPhone")
        Me.cmbPhone.Items.AddRange(New Object() {resources.GetString("cmbPhone.Items"), resources.GetString("cmbPhone.Items1")})
        Me.cmbPhone.Name = "cmbPhone"
        '
        'lblPhone
        '
        resources.ApplyResources(Me.lblPhone, "lblPhone")
        Me.lblPhone.Name = "lblPhone"
        '
        'cmbEmail
        '
        Me.cmbEmail.BackColor = System.Drawing.Color.White
        Me.cmbEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbEmail, "cmbEmail")
        Me.cmbEmail.Items.AddRange(New Object() {resources.GetString("cmbEmail.Items"), resources.GetString("cmbEmail.Items1")})
        Me.cmbEmail.Name = "cmbEmail"
        '
        'lblEmail
        '
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        Me.lblEmail.Name = "lblEmail"
        '
        'cmbMatchCode
        '
        Me.cmbMatchCode.BackColor = System.Drawing.Color.White
        Me.cmbMatchCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbMatchCode, "cmbMatchCode")
        Me.cmbMatchCode.Items.AddRange(New Object() {resources.GetString("cmbMatchCode.Items"), resources.GetString("cmbMatchCode.Items1")})
        Me.cmbMatchCode.Name = "cmbMatchCode"
        '
        'lblMatchCode
        '
        resources.ApplyResources(Me.lblMatchCode, "lblMatchCode")
        Me.lblMatchCode.Name = "lblMatchCode"
        '
        'cmbContact
        '
        Me.cmbContact.BackColor = System.Drawing.Color.White
        Me.cmbContact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbContact, "cmbContact")
        Me.cmbContact.Items.AddRange(New Object() {resources.GetString("cmbContact.Items"), resources.GetString("cmbContact.Items1")})
        Me.cmbContact.Name = "cmbContact"
        '
        'lblContact
        '
        resources.ApplyResources(Me.lblContact, "lblContact")
        Me.lblContact.Name = "lblContact"
        '
        'cmbCountry
        '
        Me.cmbCountry.BackColor = System.Drawing.Color.White
        Me.cmbCountry.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCountry, "cmbCountry")
        Me.cmbCountry.Items.AddRange(New Object() {resources.GetString("cmbCountry.Items"), resources.GetString("cmbCountry.Items1")})
        Me.cmbCountry.Name = "cmbCountry"
        '
        'lblCountry
        '
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.Name = "lblCountry"
        '
        'cmbZip
        '
        Me.cmbZip.BackColor = System.Drawing.Color.White
        Me.cmbZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbZip, "cmbZip")
        Me.cmbZip.Items.AddRange(New Object() {resources.GetString("cmbZip.Items"), resources.GetString("cmbZip.Items1")})
        Me.cmbZip.Name = "cmbZip"
        '
        'lblZip
        '
        resources.ApplyResources(Me.lblZip, "lblZip")
        Me.lblZip.Name = "lblZip"
        '
        'cmbCity
        '
        Me.cmbCity.BackColor = System.Drawing.Color.White
        Me.cmbCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCity, "cmbCity")
        Me.cmbCity.Items.AddRange(New Object() {resources.GetString("cmbCity.Items"), resources.GetString("cmbCity.Items1")})
        Me.cmbCity.Name = "cmbCity"
        '
        'lblCity
        '
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.Name = "lblCity"
        '
        'cmbAddress
        '
        Me.cmbAddress.BackColor = System.Drawing.Color.White
        Me.cmbAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbAddress, "cmbAddress")
        Me.cmbAddress.Items.AddRange(New Object() {resources.GetString("cmbAddress.Items"), resources.GetString("cmbAddress.Items1")})
        Me.cmbAddress.Name = "cmbAddress"
        '
        'lblAddress
        '
        resources.ApplyResources(Me.lblAddress, "lblAddress")
        Me.lblAddress.Name = "lblAddress"
        '
        'lblConsig
        '
        resources.ApplyResources(Me.lblConsig, "lblConsig")
        Me.lblConsig.Name = "lblConsig"
        '
        'cmbName
        '
        Me.cmbName.BackColor = System.Drawing.Color.White
        Me.cmbName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbName, "cmbName")
        Me.cmbName.Items.AddRange(New Object() {resources.GetString("cmbName.Items"), resources.GetString("cmbName.Items1")})
        Me.cmbName.Name = "cmbName"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.Name = "lblName"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.BackColor = System.Drawing.Color.White
        Me.NumericUpDown1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.NumericUpDown1, "NumericUpDown1")
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.BackColor = System.Drawing.Color.White
        Me.NumericUpDown2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.NumericUpDown2, "NumericUpDown2")
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        '
        'pctHelp
        '
        resources.ApplyResources(Me.pctHelp, "pctHelp")
        Me.pctHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pctHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctHelp.Name = "pctHelp"
        Me.pctHelp.TabStop = False
        '
        'pnlClientDataCtrl
        '
        resources.ApplyResources(Me.pnlClientDataCtrl, "pnlClientDataCtrl")
        Me.pnlClientDataCtrl.Controls.Add(Me.lblPHouseNumberInfo)
        Me.pnlClientDataCtrl.Controls.Add(Me.txtPHouseNumberInfo)
        Me.pnlClientDataCtrl.Controls.Add(Me.lblPHouseNumber)
        Me.pnlClientDataCtrl.Controls.Add(Me.txtPHouseNumber)
        Me.pnlClientDataCtrl.Controls.Add(Me.Label1)
        Me.pnlClientDataCtrl.Controls.Add(Me.txtPSMS)
        Me.pnlClientDataCtrl.Controls.Add(Me.lblPPhone)
        Me.pnlClientDataCtrl.Controls.Add(Me.lblPEmail)
        Me.pnlClientDataCtrl.Controls.Add(Me.lblPMatchCode)
        Me.pnlClientDataCtrl.Controls.Add(Me.lblPContact)
        Me.pnlClientDataCtrl.Controls.Add(Me.lblPCountry)
        Me.pnlClientDataCtrl.Controls.Add(Me.lblPZip)
        Me.pnlClientDataCtrl.Controls.Add(Me.lblPCity)
        Me.pnlClientDataCtrl.Controls.Add(Me.lblPAddress)
        Me.pnlClientDataCtrl.Controls.Add(Me.lblClientDataCtrl)
        Me.pnlClientDataCtrl.Controls.Add(Me.lblPName)
        Me.pnlClientDataCtrl.Controls.Add(Me.txtPEmail)
        Me.pnlClientDataCtrl.Controls.Add(Me.txtPPhone)
        Me.pnlClientDataCtrl.Controls.Add(Me.txtPContact)
        Me.pnlClientDataCtrl.Controls.Add(Me.txtPCountry)
        Me.pnlClientDataCtrl.Controls.Add(Me.txtPZip)
        Me.pnlClientDataCtrl.Controls.Add(Me.txtPCity)
        Me.pnlClientDataCtrl.Controls.Add(Me.txtPAddress)
        Me.pnlClientDataCtrl.Controls.Add(Me.txtPName)
        Me.pnlClientDataCtrl.Controls.Add(Me.txtPMatchCode)
        Me.pnlClientDataCtrl.Name = "pnlClientDataCtrl"
        '
        'lblPHouseNumberInfo
        '
        resources.ApplyResources(Me.lblPHouseNumberInfo, "lblPHouseNumberInfo")
        Me.lblPHouseNumberInfo.Name = "lblPHouseNumberInfo"
        '
        'txtPHouseNumberInfo
        '
        Me.txtPHouseNumberInfo.BackColor = System.Drawing.Color.White
        Me.txtPHouseNumberInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPHouseNumberInfo, "txtPHouseNumberInfo")
        Me.txtPHouseNumberInfo.Name = "txtPHouseNumberInfo"
        '
        'lblPHouseNumber
        '
        resources.ApplyResources(Me.lblPHouseNumber, "lblPHouseNumber")
        Me.lblPHouseNumber.Name = "lblPHouseNumber"
        '
        'txtPHouseNumber
        '
        Me.txtPHouseNumber.BackColor = System.Drawing.Color.White
        Me.txtPHouseNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPHouseNumber, "txtPHouseNumber")
        Me.txtPHouseNumber.Name = "txtPHouseNumber"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtPSMS
        '
        Me.txtPSMS.BackColor = System.Drawing.Color.White
        Me.txtPSMS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPSMS, "txtPSMS")
        Me.txtPSMS.Name = "txtPSMS"
        '
        'lblPPhone
        '
        resources.ApplyResources(Me.lblPPhone, "lblPPhone")
        Me.lblPPhone.Name = "lblPPhone"
        '
        'lblPEmail
        '
        resources.ApplyResources(Me.lblPEmail, "lblPEmail")
        Me.lblPEmail.Name = "lblPEmail"
        '
        'lblPMatchCode
        '
        resources.ApplyResources(Me.lblPMatchCode, "lblPMatchCode")
        Me.lblPMatchCode.Name = "lblPMatchCode"
        '
        'lblPContact
        '
        resources.ApplyResources(Me.lblPContact, "lblPContact")
        Me.lblPContact.Name = "lblPContact"
        '
        'lblPCountry
        '
        resources.ApplyResources(Me.lblPCountry, "lblPCountry")
        Me.lblPCountry.Name = "lblPCountry"
        '
        'lblPZip
        '
        resources.ApplyResources(Me.lblPZip, "lblPZip")
        Me.lblPZip.Name = "lblPZip"
        '
        'lblPCity
        '
        resources.ApplyResources(Me.lblPCity, "lblPCity")
        Me.lblPCity.Name = "lblPCity"
        '
        'lblPAddress
        '
        resources.ApplyResources(Me.lblPAddress, "lblPAddress")
        Me.lblPAddress.Name = "lblPAddress"
        '
        'lblClientDataCtrl
        '
        resources.ApplyResources(Me.lblClientDataCtrl, "lblClientDataCtrl")
        Me.lblClientDataCtrl.Name = "lblClientDataCtrl"
        '
        'lblPName
        '
        resources.ApplyResources(Me.lblPName, "lblPName")
        Me.lblPName.Name = "lblPName"
        '
        'txtPEmail
        '
        Me.txtPEmail.BackColor = System.Drawing.Color.White
        Me.txtPEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPEmail, "txtPEmail")
        Me.txtPEmail.Name = "txtPEmail"
        '
        'txtPPhone
        '
        Me.txtPPhone.BackColor = System.Drawing.Color.White
        Me.txtPPhone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPPhone, "txtPPhone")
        Me.txtPPhone.Name = "txtPPhone"
        '
        'txtPContact
        '
        Me.txtPContact.BackColor = System.Drawing.Color.White
        Me.txtPContact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPContact, "txtPContact")
        Me.txtPContact.Name = "txtPContact"
        '
        'txtPCountry
        '
        Me.txtPCountry.BackColor = System.Drawing.Color.White
        Me.txtPCountry.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCountry, "txtPCountry")
        Me.txtPCountry.Name = "txtPCountry"
        '
        'txtPZip
        '
        Me.txtPZip.BackColor = System.Drawing.Color.White
        Me.txtPZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPZip, "txtPZip")
        Me.txtPZip.Name = "txtPZip"
        '
        'txtPCity
        '
        Me.txtPCity.BackColor = System.Drawing.Color.White
        Me.txtPCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPCity, "txtPCity")
        Me.txtPCity.Name = "txtPCity"
        '
        'txtPAddress
        '
        Me.txtPAddress.BackColor = System.Drawing.Color.White
        Me.txtPAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPAddress, "txtPAddress")
        Me.txtPAddress.Name = "txtPAddress"
        '
        'txtPName
        '
        Me.txtPName.BackColor = System.Drawing.Color.White
        Me.txtPName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPName, "txtPName")
        Me.txtPName.Name = "txtPName"
        '
        'txtPMatchCode
        '
        Me.txtPMatchCode.BackColor = System.Drawing.Color.White
        Me.txtPMatchCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.txtPMatchCode, "txtPMatchCode")
        Me.txtPMatchCode.Name = "txtPMatchCode"
        '
        'pnlParcel
        '
        resources.ApplyResources(Me.pnlParcel, "pnlParcel")
        Me.pnlParcel.Controls.Add(Me.cmbSenderIdentityCardNumber)
        Me.pnlParcel.Controls.Add(Me.lblSenderIdentityCardNumber)
        Me.pnlParcel.Controls.Add(Me.pnlClientNr)
        Me.pnlParcel.Controls.Add(Me.cmbServices)
        Me.pnlParcel.Controls.Add(Me.lblServices)
        Me.pnlParcel.Controls.Add(Me.chbCodOnlyToFirst)
        Me.pnlParcel.Controls.Add(Me.cmbClientRef)
        Me.pnlParcel.Controls.Add(Me.lblClientRef)
        Me.pnlParcel.Controls.Add(Me.lblDate)
        Me.pnlParcel.Controls.Add(Me.cmbCodRef)
        Me.pnlParcel.Controls.Add(Me.lblCodRef)
        Me.pnlParcel.Controls.Add(Me.cmbCod)
        Me.pnlParcel.Controls.Add(Me.lblCod)
        Me.pnlParcel.Controls.Add(Me.cmbWeight)
        Me.pnlParcel.Controls.Add(Me.lblWeight)
        Me.pnlParcel.Controls.Add(Me.cmbContent)
        Me.pnlParcel.Controls.Add(Me.lblContent)
        Me.pnlParcel.Controls.Add(Me.lblPTitle)
        Me.pnlParcel.Controls.Add(Me.cmbCount)
        Me.pnlParcel.Controls.Add(Me.lblCount)
        Me.pnlParcel.Controls.Add(Me.dtpDate)
        Me.pnlParcel.Name = "pnlParcel"
        '
        'cmbSenderIdentityCardNumber
        '
        Me.cmbSenderIdentityCardNumber.BackColor = System.Drawing.Color.White
        Me.cmbSenderIdentityCardNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbSenderIdentityCardNumber, "cmbSenderIdentityCardNumber")
        Me.cmbSenderIdentityCardNumber.Items.AddRange(New Object() {resources.GetString("cmbSenderIdentityCardNumber.Items"), resources.GetString("cmbSenderIdentityCardNumber.Items1")})
        Me.cmbSenderIdentityCardNumber.Name = "cmbSenderIdentityCardNumber"
        '
        'lblSenderIdentityCardNumber
        '
        resources.ApplyResources(Me.lblSenderIdentityCardNumber, "lblSenderIdentityCardNumber")
        Me.lblSenderIdentityCardNumber.Name = "lblSenderIdentityCardNumber"
        '
        'pnlClientNr
        '
        Me.pnlClientNr.Controls.Add(Me.txtRemain)
        Me.pnlClientNr.Controls.Add(Me.lblRemain)
        Me.pnlClientNr.Controls.Add(Me.lblClientNr)
        Me.pnlClientNr.Controls.Add(Me.cmbClientNr)
        resources.ApplyResources(Me.pnlClientNr, "pnlClientNr")
        Me.pnlClientNr.Name = "pnlClientNr"
        '
        'txtRemain
        '
        Me.txtRemain.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtRemain, "txtRemain")
        Me.txtRemain.Name = "txtRemain"
        Me.txtRemain.ReadOnly = True
        Me.txtRemain.TabStop = False
        '
        'lblRemain
        '
        Me.lblRemain.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.lblRemain, "lblRemain")
        Me.lblRemain.ForeColor = System.Drawing.Color.White
        Me.lblRemain.Name = "lblRemain"
        '
        'lblClientNr
        '
        resources.ApplyResources(Me.lblClientNr, "lblClientNr")
        Me.lblClientNr.Name = "lblClientNr"
        '
        'cmbClientNr
        '
        Me.cmbClientNr.BackColor = System.Drawing.Color.White
        Me.cmbClientNr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClientNr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbClientNr, "cmbClientNr")
        Me.cmbClientNr.Name = "cmbClientNr"
        '
        'cmbServices
        '
        Me.cmbServices.BackColor = System.Drawing.Color.White
        Me.cmbServices.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbServices, "cmbServices")
        Me.cmbServices.Items.AddRange(New Object() {resources.GetString("cmbServices.Items"), resources.GetString("cmbServices.Items1")})
        Me.cmbServices.Name = "cmbServices"
        '
        'lblServices
        '
        resources.ApplyResources(Me.lblServices, "lblServices")
        Me.lblServices.Name = "lblServices"
        '
        'chbCodOnlyToFirst
        '
        resources.ApplyResources(Me.chbCodOnlyToFirst, "chbCodOnlyToFirst")
        Me.chbCodOnlyToFirst.Name = "chbCodOnlyToFirst"
        '
        'cmbClientRef
        '
        Me.cmbClientRef.BackColor = System.Drawing.Color.White
        Me.cmbClientRef.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbClientRef, "cmbClientRef")
        Me.cmbClientRef.Items.AddRange(New Object() {resources.GetString("cmbClientRef.Items"), resources.GetString("cmbClientRef.Items1")})
        Me.cmbClientRef.Name = "cmbClientRef"
        '
        'lblClientRef
        '
        resources.ApplyResources(Me.lblClientRef, "lblClientRef")
        Me.lblClientRef.Name = "lblClientRef"
        '
        'lblDate
        '
        resources.ApplyResources(Me.lblDate, "lblDate")
        Me.lblDate.Name = "lblDate"
        '
        'cmbCodRef
        '
        Me.cmbCodRef.BackColor = System.Drawing.Color.White
        Me.cmbCodRef.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCodRef, "cmbCodRef")
        Me.cmbCodRef.Items.AddRange(New Object() {resources.GetString("cmbCodRef.Items"), resources.GetString("cmbCodRef.Items1")})
        Me.cmbCodRef.Name = "cmbCodRef"
        '
        'lblCodRef
        '
        resources.ApplyResources(Me.lblCodRef, "lblCodRef")
        Me.lblCodRef.Name = "lblCodRef"
        '
        'cmbCod
        '
        Me.cmbCod.BackColor = System.Drawing.Color.White
        Me.cmbCod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCod, "cmbCod")
        Me.cmbCod.Items.AddRange(New Object() {resources.GetString("cmbCod.Items"), resources.GetString("cmbCod.Items1")})
        Me.cmbCod.Name = "cmbCod"
        '
        'lblCod
        '
        resources.ApplyResources(Me.lblCod, "lblCod")
        Me.lblCod.Name = "lblCod"
        '
        'cmbWeight
        '
        Me.cmbWeight.BackColor = System.Drawing.Color.White
        Me.cmbWeight.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbWeight, "cmbWeight")
        Me.cmbWeight.Items.AddRange(New Object() {resources.GetString("cmbWeight.Items"), resources.GetString("cmbWeight.Items1")})
        Me.cmbWeight.Name = "cmbWeight"
        '
        'lblWeight
        '
        resources.ApplyResources(Me.lblWeight, "lblWeight")
        Me.lblWeight.Name = "lblWeight"
        '
        'cmbContent
        '
        Me.cmbContent.BackColor = System.Drawing.Color.White
        Me.cmbContent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbContent, "cmbContent")
        Me.cmbContent.Items.AddRange(New Object() {resources.GetString("cmbContent.Items"), resources.GetString("cmbContent.Items1")})
        Me.cmbContent.Name = "cmbContent"
        '
        'lblContent
        '
        resources.ApplyResources(Me.lblContent, "lblContent")
        Me.lblContent.Name = "lblContent"
        '
        'lblPTitle
        '
        resources.ApplyResources(Me.lblPTitle, "lblPTitle")
        Me.lblPTitle.Name = "lblPTitle"
        '
        'cmbCount
        '
        Me.cmbCount.BackColor = System.Drawing.Color.White
        Me.cmbCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCount, "cmbCount")
        Me.cmbCount.Items.AddRange(New Object() {resources.GetString("cmbCount.Items"), resources.GetString("cmbCount.Items1")})
        Me.cmbCount.Name = "cmbCount"
        '
        'lblCount
        '
        resources.ApplyResources(Me.lblCount, "lblCount")
        Me.lblCount.Name = "lblCount"
        '
        'dtpDate
        '
        resources.ApplyResources(Me.dtpDate, "dtpDate")
        Me.dtpDate.Name = "dtpDate"
        '
        'pnlConsig
        '
        resources.ApplyResources(Me.pnlConsig, "pnlConsig")
        Me.pnlConsig.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pnlConsig.Controls.Add(Me.cmbCHouseNumberInfo)
        Me.pnlConsig.Controls.Add(Me.lblCHouseNumberInfo)
        Me.pnlConsig.Controls.Add(Me.cmbCHouseNumber)
        Me.pnlConsig.Controls.Add(Me.lblCHouseNumber)
        Me.pnlConsig.Controls.Add(Me.cmbCPhone)
        Me.pnlConsig.Controls.Add(Me.lblCPhone)
        Me.pnlConsig.Controls.Add(Me.lblCSMS)
        Me.pnlConsig.Controls.Add(Me.cmbCSMS)
        Me.pnlConsig.Controls.Add(Me.cmbCEmail)
        Me.pnlConsig.Controls.Add(Me.lblCEmail)
        Me.pnlConsig.Controls.Add(Me.btnCFromClientDB)
        Me.pnlConsig.Controls.Add(Me.cmbCMatchCode)
        Me.pnlConsig.Controls.Add(Me.lblCMachCode)
        Me.pnlConsig.Controls.Add(Me.cmbCContact)
        Me.pnlConsig.Controls.Add(Me.lblCContact)
        Me.pnlConsig.Controls.Add(Me.cmbCCountry)
        Me.pnlConsig.Controls.Add(Me.lblCCountry)
        Me.pnlConsig.Controls.Add(Me.cmbCZip)
        Me.pnlConsig.Controls.Add(Me.lblCZip)
        Me.pnlConsig.Controls.Add(Me.cmbCCity)
        Me.pnlConsig.Controls.Add(Me.lblCCity)
        Me.pnlConsig.Controls.Add(Me.cmbCAddress)
        Me.pnlConsig.Controls.Add(Me.lblCAddress)
        Me.pnlConsig.Controls.Add(Me.lblCTitle)
        Me.pnlConsig.Controls.Add(Me.cmbCName)
        Me.pnlConsig.Controls.Add(Me.lblCName)
        Me.pnlConsig.Name = "pnlConsig"
        '
        'cmbCHouseNumberInfo
        '
        Me.cmbCHouseNumberInfo.BackColor = System.Drawing.Color.White
        Me.cmbCHouseNumberInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCHouseNumberInfo, "cmbCHouseNumberInfo")
        Me.cmbCHouseNumberInfo.Items.AddRange(New Object() {resources.GetString("cmbCHouseNumberInfo.Items"), resources.GetString("cmbCHouseNumberInfo.Items1")})
        Me.cmbCHouseNumberInfo.Name = "cmbCHouseNumberInfo"
        '
        'lblCHouseNumberInfo
        '
        resources.ApplyResources(Me.lblCHouseNumberInfo, "lblCHouseNumberInfo")
        Me.lblCHouseNumberInfo.Name = "lblCHouseNumberInfo"
        '
        'cmbCHouseNumber
        '
        Me.cmbCHouseNumber.BackColor = System.Drawing.Color.White
        Me.cmbCHouseNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCHouseNumber, "cmbCHouseNumber")
        Me.cmbCHouseNumber.Items.AddRange(New Object() {resources.GetString("cmbCHouseNumber.Items"), resources.GetString("cmbCHouseNumber.Items1")})
        Me.cmbCHouseNumber.Name = "cmbCHouseNumber"
        '
        'lblCHouseNumber
        '
        resources.ApplyResources(Me.lblCHouseNumber, "lblCHouseNumber")
        Me.lblCHouseNumber.Name = "lblCHouseNumber"
        '
        'cmbCPhone
        '
        Me.cmbCPhone.BackColor = System.Drawing.Color.White
        Me.cmbCPhone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCPhone, "cmbCPhone")
        Me.cmbCPhone.Items.AddRange(New Object() {resources.GetString("cmbCPhone.Items"), resources.GetString("cmbCPhone.Items1")})
        Me.cmbCPhone.Name = "cmbCPhone"
        '
        'lblCPhone
        '
        resources.ApplyResources(Me.lblCPhone, "lblCPhone")
        Me.lblCPhone.Name = "lblCPhone"
        '
        'lblCSMS
        '
        resources.ApplyResources(Me.lblCSMS, "lblCSMS")
        Me.lblCSMS.Name = "lblCSMS"
        '
        'cmbCSMS
        '
        Me.cmbCSMS.BackColor = System.Drawing.Color.White
        Me.cmbCSMS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCSMS, "cmbCSMS")
        Me.cmbCSMS.Items.AddRange(New Object() {resources.GetString("cmbCSMS.Items"), resources.GetString("cmbCSMS.Items1")})
        Me.cmbCSMS.Name = "cmbCSMS"
        '
        'cmbCEmail
        '
        Me.cmbCEmail.BackColor = System.Drawing.Color.White
        Me.cmbCEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCEmail, "cmbCEmail")
        Me.cmbCEmail.Items.AddRange(New Object() {resources.GetString("cmbCEmail.Items"), resources.GetString("cmbCEmail.Items1")})
        Me.cmbCEmail.Name = "cmbCEmail"
        '
        'lblCEmail
        '
        resources.ApplyResources(Me.lblCEmail, "lblCEmail")
        Me.lblCEmail.Name = "lblCEmail"
        '
        'btnCFromClientDB
        '
        Me.btnCFromClientDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.btnCFromClientDB, "btnCFromClientDB")
        Me.btnCFromClientDB.ForeColor = System.Drawing.Color.White
        Me.btnCFromClientDB.Name = "btnCFromClientDB"
        Me.btnCFromClientDB.Radius = 20
        Me.btnCFromClientDB.UseVisualStyleBackColor = False
        '
        'cmbCMatchCode
        '
        Me.cmbCMatchCode.BackColor = System.Drawing.Color.White
        Me.cmbCMatchCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCMatchCode, "cmbCMatchCode")
        Me.cmbCMatchCode.Items.AddRange(New Object() {resources.GetString("cmbCMatchCode.Items"), resources.GetString("cmbCMatchCode.Items1")})
        Me.cmbCMatchCode.Name = "cmbCMatchCode"
        '
        'lblCMachCode
        '
        resources.ApplyResources(Me.lblCMachCode, "lblCMachCode")
        Me.lblCMachCode.Name = "lblCMachCode"
        '
        'cmbCContact
        '
        Me.cmbCContact.BackColor = System.Drawing.Color.White
        Me.cmbCContact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCContact, "cmbCContact")
        Me.cmbCContact.Items.AddRange(New Object() {resources.GetString("cmbCContact.Items"), resources.GetString("cmbCContact.Items1")})
        Me.cmbCContact.Name = "cmbCContact"
        '
        'lblCContact
        '
        resources.ApplyResources(Me.lblCContact, "lblCContact")
        Me.lblCContact.Name = "lblCContact"
        '
        'cmbCCountry
        '
        Me.cmbCCountry.BackColor = System.Drawing.Color.White
        Me.cmbCCountry.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCCountry, "cmbCCountry")
        Me.cmbCCountry.Items.AddRange(New Object() {resources.GetString("cmbCCountry.Items"), resources.GetString("cmbCCountry.Items1")})
        Me.cmbCCountry.Name = "cmbCCountry"
        '
        'lblCCountry
        '
        resources.ApplyResources(Me.lblCCountry, "lblCCountry")
        Me.lblCCountry.Name = "lblCCountry"
        '
        'cmbCZip
        '
        Me.cmbCZip.BackColor = System.Drawing.Color.White
        Me.cmbCZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCZip, "cmbCZip")
        Me.cmbCZip.Items.AddRange(New Object() {resources.GetString("cmbCZip.Items"), resources.GetString("cmbCZip.Items1")})
        Me.cmbCZip.Name = "cmbCZip"
        '
        'lblCZip
        '
        resources.ApplyResources(Me.lblCZip, "lblCZip")
        Me.lblCZip.Name = "lblCZip"
        '
        'cmbCCity
        '
        Me.cmbCCity.BackColor = System.Drawing.Color.White
        Me.cmbCCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCCity, "cmbCCity")
        Me.cmbCCity.Items.AddRange(New Object() {resources.GetString("cmbCCity.Items"), resources.GetString("cmbCCity.Items1")})
        Me.cmbCCity.Name = "cmbCCity"
        '
        'lblCCity
        '
        resources.ApplyResources(Me.lblCCity, "lblCCity")
        Me.lblCCity.Name = "lblCCity"
        '
        'cmbCAddress
        '
        Me.cmbCAddress.BackColor = System.Drawing.Color.White
        Me.cmbCAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCAddress, "cmbCAddress")
        Me.cmbCAddress.Items.AddRange(New Object() {resources.GetString("cmbCAddress.Items"), resources.GetString("cmbCAddress.Items1")})
        Me.cmbCAddress.Name = "cmbCAddress"
        '
        'lblCAddress
        '
        resources.ApplyResources(Me.lblCAddress, "lblCAddress")
        Me.lblCAddress.Name = "lblCAddress"
        '
        'lblCTitle
        '
        resources.ApplyResources(Me.lblCTitle, "lblCTitle")
        Me.lblCTitle.Name = "lblCTitle"
        '
        'cmbCName
        '
        Me.cmbCName.BackColor = System.Drawing.Color.White
        Me.cmbCName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.cmbCName, "cmbCName")
        Me.cmbCName.Items.AddRange(New Object() {resources.GetString("cmbCName.Items"), resources.GetString("cmbCName.Items1")})
        Me.cmbCName.Name = "cmbCName"
        '
        'lblCName
        '
        resources.ApplyResources(Me.lblCName, "lblCName")
        Me.lblCName.Name = "lblCName"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Radius = 20
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Radius = 20
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnPrev
        '
        resources.ApplyResources(Me.btnPrev, "btnPrev")
        Me.btnPrev.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.btnPrev.ForeColor = System.Drawing.Color.White
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Radius = 20
        Me.btnPrev.UseVisualStyleBackColor = False
        '
        'btnSkip
        '
        resources.ApplyResources(Me.btnSkip, "btnSkip")
        Me.btnSkip.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.btnSkip.ForeColor = System.Drawing.Color.White
        Me.btnSkip.Name = "btnSkip"
        Me.btnSkip.Radius = 20
        Me.btnSkip.UseVisualStyleBackColor = False
        '
        'frmDataImport
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.Controls.Add(Me.pnlSender)
        Me.Controls.Add(Me.pnlClientData)
        Me.Controls.Add(Me.pnlParcel)
        Me.Controls.Add(Me.pnlProcess)
        Me.Controls.Add(Me.pnlConsig)
        Me.Controls.Add(Me.pnlClientDataCtrl)
        Me.Controls.Add(Me.pnlFinish)
        Me.Controls.Add(Me.pnlType)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.pctHelp)
        Me.Controls.Add(Me.btnSkip)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pnlIntro)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.BRIRODORIcon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataImport"
        Me.pnlIntro.ResumeLayout(False)
        Me.pnlType.ResumeLayout(False)
        Me.pnlTypeDB.ResumeLayout(False)
        Me.pnlTypeDB2.ResumeLayout(False)
        Me.pnlTypeDB2.PerformLayout()
        Me.pnlTypeDB4.ResumeLayout(False)
        Me.pnlTypeDB4.PerformLayout()
        Me.pnlTypeDB3.ResumeLayout(False)
        Me.pnlTypeDB3.PerformLayout()
        Me.pnlTypeTXT.ResumeLayout(False)
        Me.pnlTypeTXT3A.ResumeLayout(False)
        Me.pnlTypeTXT3A.PerformLayout()
        Me.pnlTypeTXT2.ResumeLayout(False)
        Me.pnlTypeTXT2.PerformLayout()
        Me.pnlTypeTXT3M.ResumeLayout(False)
        Me.pnlTypeTXT3M.PerformLayout()
        Me.pnlTypeTXT4.ResumeLayout(False)
        Me.pnlTypeTXT4.PerformLayout()
        Me.pnlTypeTXT4_Fix.ResumeLayout(False)
        Me.pnlTypeTXT4_Fix.PerformLayout()
        CType(Me.numFirstRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlSender.ResumeLayout(False)
        Me.pnlProcess.ResumeLayout(False)
        Me.pnlProcIn.ResumeLayout(False)
        Me.grpConsig.ResumeLayout(False)
        Me.grpConsig.PerformLayout()
        Me.grpParcel.ResumeLayout(False)
        Me.grpParcel.PerformLayout()
        Me.grpSender.ResumeLayout(False)
        Me.grpSender.PerformLayout()
        Me.pnlFinish.ResumeLayout(False)
        Me.grpAfterImport.ResumeLayout(False)
        Me.grpAfterImport.PerformLayout()
        Me.pnlClientData.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlClientDataCtrl.ResumeLayout(False)
        Me.pnlClientDataCtrl.PerformLayout()
        Me.pnlParcel.ResumeLayout(False)
        Me.pnlClientNr.ResumeLayout(False)
        Me.pnlClientNr.PerformLayout()
        Me.pnlConsig.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
