<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents custData As System.Windows.Forms.MenuItem
    Friend WithEvents exitItem As System.Windows.Forms.MenuItem
    Friend WithEvents dataItem As System.Windows.Forms.MenuItem
    Friend WithEvents settingsItem As System.Windows.Forms.MenuItem
    Friend WithEvents setLangItem As System.Windows.Forms.MenuItem
    Friend WithEvents pnumbersItem As System.Windows.Forms.MenuItem
    Friend WithEvents emtyDBItems As System.Windows.Forms.MenuItem
    Friend WithEvents addDelPwdItem As System.Windows.Forms.MenuItem
    Friend WithEvents importItem As System.Windows.Forms.MenuItem
    Friend WithEvents exportItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents createItem As System.Windows.Forms.MenuItem
    Friend WithEvents createListItem As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLabelErase As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuParcelCount As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOtherSettings As System.Windows.Forms.MenuItem
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents SBar As System.Windows.Forms.StatusBar
    Friend WithEvents sbpInfo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpDate As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpTime As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tmrMain As System.Windows.Forms.Timer
    Friend WithEvents pctLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents pctSendData As System.Windows.Forms.PictureBox
    Friend WithEvents pctDatabase As System.Windows.Forms.PictureBox
    Friend WithEvents pctPrintList As System.Windows.Forms.PictureBox
    Friend WithEvents pctPrint As System.Windows.Forms.PictureBox
    Friend WithEvents pctHome As System.Windows.Forms.PictureBox
    Friend WithEvents pctPrintAni As System.Windows.Forms.PictureBox
    Friend WithEvents pctPrintListAni As System.Windows.Forms.PictureBox
    Friend WithEvents pctDatabaseAni As System.Windows.Forms.PictureBox
    Friend WithEvents pctSendDataAni As System.Windows.Forms.PictureBox
    Friend WithEvents pctHomeAni As System.Windows.Forms.PictureBox
    Friend WithEvents mnuHelpMenu As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVerInfo As System.Windows.Forms.MenuItem
    Friend WithEvents tmrDataTransfer As System.Windows.Forms.Timer
    Friend WithEvents mnuListForPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSendClientEmail As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEServices As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTT As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintCodList As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCtrlScan As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDataAccept As System.Windows.Forms.MenuItem
    Friend WithEvents pctTooltip As RoundedPictureBox
    Friend WithEvents tmrTooltip As System.Windows.Forms.Timer
    Friend WithEvents pctWarning As System.Windows.Forms.PictureBox
    Friend WithEvents mnuAplExport As System.Windows.Forms.MenuItem
    Friend WithEvents tmrCtrlProcess As System.Windows.Forms.Timer
    Friend WithEvents tmrUpdateSt As System.Windows.Forms.Timer
    Friend WithEvents pctOnline As System.Windows.Forms.PictureBox
    Friend WithEvents lblOnline As System.Windows.Forms.Label
    Friend WithEvents mnuCommonTest As System.Windows.Forms.MenuItem
    Friend WithEvents tmrOnline As System.Windows.Forms.Timer
    Friend WithEvents mnuSendClientSMS As System.Windows.Forms.MenuItem
    Friend WithEvents grpSP As System.Windows.Forms.GroupBox
    Friend WithEvents txtSPValue As System.Windows.Forms.TextBox
    Friend WithEvents lblSPStatus As System.Windows.Forms.Label
    Friend WithEvents btnSP As RoundedButton
    Friend WithEvents lblWelcomeUser As System.Windows.Forms.Label
    Friend WithEvents chbSP_RegCOD As System.Windows.Forms.CheckBox
    Friend WithEvents mnuMaintenance As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeactivatePNRanges As System.Windows.Forms.MenuItem
    Friend WithEvents tmrDataImport As System.Windows.Forms.Timer
    Friend WithEvents mnuSendClientEmail2 As System.Windows.Forms.MenuItem
    Friend WithEvents lnkNewUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents tmrUpdateApp As System.Windows.Forms.Timer
    Friend WithEvents mnuSearchForUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUpdateCOD As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents tmrForcedUpdate As System.Windows.Forms.Timer
    Friend WithEvents pbarForcedUpdate As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPNRangeOrder As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents tmrCheckClient As System.Windows.Forms.Timer
    Friend WithEvents lnkDotNetInstall As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuPickupReq As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MainMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.dataItem = New System.Windows.Forms.MenuItem()
        Me.custData = New System.Windows.Forms.MenuItem()
        Me.importItem = New System.Windows.Forms.MenuItem()
        Me.exportItem = New System.Windows.Forms.MenuItem()
        Me.emtyDBItems = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.mnuAplExport = New System.Windows.Forms.MenuItem()
        Me.mnuPrintCodList = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.exitItem = New System.Windows.Forms.MenuItem()
        Me.settingsItem = New System.Windows.Forms.MenuItem()
        Me.setLangItem = New System.Windows.Forms.MenuItem()
        Me.pnumbersItem = New System.Windows.Forms.MenuItem()
        Me.mnuOtherSettings = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.addDelPwdItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuCommonTest = New System.Windows.Forms.MenuItem()
        Me.mnuMaintenance = New System.Windows.Forms.MenuItem()
        Me.mnuDeactivatePNRanges = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.createItem = New System.Windows.Forms.MenuItem()
        Me.mnuListForPrint = New System.Windows.Forms.MenuItem()
        Me.mnuLabelErase = New System.Windows.Forms.MenuItem()
        Me.createListItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuCtrlScan = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.mnuParcelCount = New System.Windows.Forms.MenuItem()
        Me.mnuDataAccept = New System.Windows.Forms.MenuItem()
        Me.mnuEServices = New System.Windows.Forms.MenuItem()
        Me.mnuSendClientEmail = New System.Windows.Forms.MenuItem()
        Me.mnuSendClientEmail2 = New System.Windows.Forms.MenuItem()
        Me.mnuSendClientSMS = New System.Windows.Forms.MenuItem()
        Me.mnuTT = New System.Windows.Forms.MenuItem()
        Me.mnuPickupReq = New System.Windows.Forms.MenuItem()
        Me.mnuUpdateCOD = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.mnuPNRangeOrder = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpMenu = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.mnuVerInfo = New System.Windows.Forms.MenuItem()
        Me.mnuSearchForUpdate = New System.Windows.Forms.MenuItem()
        Me.lblVer = New System.Windows.Forms.Label()
        Me.SBar = New System.Windows.Forms.StatusBar()
        Me.sbpInfo = New System.Windows.Forms.StatusBarPanel()
        Me.sbpDate = New System.Windows.Forms.StatusBarPanel()
        Me.sbpTime = New System.Windows.Forms.StatusBarPanel()
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.pctHome = New System.Windows.Forms.PictureBox()
        Me.pctSendData = New System.Windows.Forms.PictureBox()
        Me.pctDatabase = New System.Windows.Forms.PictureBox()
        Me.pctPrintList = New System.Windows.Forms.PictureBox()
        Me.pctPrint = New System.Windows.Forms.PictureBox()
        Me.pctHomeAni = New System.Windows.Forms.PictureBox()
        Me.pctSendDataAni = New System.Windows.Forms.PictureBox()
        Me.pctDatabaseAni = New System.Windows.Forms.PictureBox()
        Me.pctPrintListAni = New System.Windows.Forms.PictureBox()
        Me.pctPrintAni = New System.Windows.Forms.PictureBox()
        Me.tmrDataTransfer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTooltip = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCtrlProcess = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdateSt = New System.Windows.Forms.Timer(Me.components)
        Me.lblOnline = New System.Windows.Forms.Label()
        Me.tmrOnline = New System.Windows.Forms.Timer(Me.components)
        Me.grpSP = New System.Windows.Forms.GroupBox()
        Me.btnSP = New RoundedButton()
        Me.lblSPStatus = New System.Windows.Forms.Label()
        Me.txtSPValue = New System.Windows.Forms.TextBox()
        Me.chbSP_RegCOD = New System.Windows.Forms.CheckBox()
        Me.lblWelcomeUser = New System.Windows.Forms.Label()
        Me.tmrDataImport = New System.Windows.Forms.Timer(Me.components)
        Me.lnkNewUpdate = New System.Windows.Forms.LinkLabel()
        Me.tmrUpdateApp = New System.Windows.Forms.Timer(Me.components)
        Me.tmrForcedUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.pbarForcedUpdate = New System.Windows.Forms.ProgressBar()
        Me.tmrCheckClient = New System.Windows.Forms.Timer(Me.components)
        Me.lnkDotNetInstall = New System.Windows.Forms.LinkLabel()
        Me.pctOnline = New System.Windows.Forms.PictureBox()
        Me.pctWarning = New System.Windows.Forms.PictureBox()
        Me.pctLogo = New System.Windows.Forms.PictureBox()
        Me.pctTooltip = New RoundedPictureBox()
        CType(Me.sbpInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        CType(Me.pctHome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctSendData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctPrintList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctHomeAni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctSendDataAni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctDatabaseAni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctPrintListAni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctPrintAni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSP.SuspendLayout()
        CType(Me.pctOnline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctTooltip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.dataItem, Me.settingsItem, Me.MenuItem1, Me.mnuEServices, Me.mnuHelpMenu})
        '
        'dataItem
        '
        Me.dataItem.Index = 0
        Me.dataItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.custData, Me.importItem, Me.exportItem, Me.emtyDBItems, Me.MenuItem5, Me.mnuAplExport, Me.mnuPrintCodList, Me.MenuItem8, Me.exitItem})
        resources.ApplyResources(Me.dataItem, "dataItem")
        '
        'custData
        '
        Me.custData.Index = 0
        resources.ApplyResources(Me.custData, "custData")
        '
        'importItem
        '
        Me.importItem.Index = 1
        resources.ApplyResources(Me.importItem, "importItem")
        '
        'exportItem
        '
        Me.exportItem.Index = 2
        resources.ApplyResources(Me.exportItem, "exportItem")
        '
        'emtyDBItems
        '
        Me.emtyDBItems.Index = 3
        resources.ApplyResources(Me.emtyDBItems, "emtyDBItems")
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        resources.ApplyResources(Me.MenuItem5, "MenuItem5")
        '
        'mnuAplExport
        '
        Me.mnuAplExport.Index = 5
        resources.ApplyResources(Me.mnuAplExport, "mnuAplExport")
        '
        'mnuPrintCodList
        '
        Me.mnuPrintCodList.Index = 6
        resources.ApplyResources(Me.mnuPrintCodList, "mnuPrintCodList")
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 7
        resources.ApplyResources(Me.MenuItem8, "MenuItem8")
        '
        'exitItem
        '
        Me.exitItem.Index = 8
        resources.ApplyResources(Me.exitItem, "exitItem")
        '
        'settingsItem
        '
        Me.settingsItem.Index = 1
        Me.settingsItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.setLangItem, Me.pnumbersItem, Me.mnuOtherSettings, Me.MenuItem6, Me.addDelPwdItem, Me.MenuItem4, Me.mnuCommonTest, Me.mnuMaintenance})
        resources.ApplyResources(Me.settingsItem, "settingsItem")
        '
        'setLangItem
        '
        Me.setLangItem.Index = 0
        resources.ApplyResources(Me.setLangItem, "setLangItem")
        '
        'pnumbersItem
        '
        Me.pnumbersItem.Index = 1
        resources.ApplyResources(Me.pnumbersItem, "pnumbersItem")
        '
        'mnuOtherSettings
        '
        Me.mnuOtherSettings.Index = 2
        resources.ApplyResources(Me.mnuOtherSettings, "mnuOtherSettings")
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        resources.ApplyResources(Me.MenuItem6, "MenuItem6")
        '
        'addDelPwdItem
        '
        Me.addDelPwdItem.Index = 4
        resources.ApplyResources(Me.addDelPwdItem, "addDelPwdItem")
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 5
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        '
        'mnuCommonTest
        '
        Me.mnuCommonTest.Index = 6
        resources.ApplyResources(Me.mnuCommonTest, "mnuCommonTest")
        '
        'mnuMaintenance
        '
        Me.mnuMaintenance.Index = 7
        Me.mnuMaintenance.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDeactivatePNRanges})
        resources.ApplyResources(Me.mnuMaintenance, "mnuMaintenance")
        '
        'mnuDeactivatePNRanges
        '
        Me.mnuDeactivatePNRanges.Index = 0
        resources.ApplyResources(Me.mnuDeactivatePNRanges, "mnuDeactivatePNRanges")
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.createItem, Me.mnuListForPrint, Me.mnuLabelErase, Me.createListItem, Me.MenuItem3, Me.mnuCtrlScan, Me.MenuItem7, Me.mnuParcelCount, Me.mnuDataAccept})
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'createItem
        '
        Me.createItem.Index = 0
        resources.ApplyResources(Me.createItem, "createItem")
        '
        'mnuListForPrint
        '
        Me.mnuListForPrint.Index = 1
        resources.ApplyResources(Me.mnuListForPrint, "mnuListForPrint")
        '
        'mnuLabelErase
        '
        Me.mnuLabelErase.Index = 2
        resources.ApplyResources(Me.mnuLabelErase, "mnuLabelErase")
        '
        'createListItem
        '
        Me.createListItem.Index = 3
        resources.ApplyResources(Me.createListItem, "createListItem")
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 4
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        '
        'mnuCtrlScan
        '
        Me.mnuCtrlScan.Index = 5
        resources.ApplyResources(Me.mnuCtrlScan, "mnuCtrlScan")
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        resources.ApplyResources(Me.MenuItem7, "MenuItem7")
        '
        'mnuParcelCount
        '
        Me.mnuParcelCount.Index = 7
        resources.ApplyResources(Me.mnuParcelCount, "mnuParcelCount")
        '
        'mnuDataAccept
        '
        Me.mnuDataAccept.Index = 8
        resources.ApplyResources(Me.mnuDataAccept, "mnuDataAccept")
        '
        'mnuEServices
        '
        Me.mnuEServices.Index = 3
        Me.mnuEServices.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSendClientEmail, Me.mnuSendClientEmail2, Me.mnuSendClientSMS, Me.mnuTT, Me.mnuPickupReq, Me.mnuUpdateCOD, Me.MenuItem2, Me.MenuItem9, Me.mnuPNRangeOrder, Me.MenuItem10})
        resources.ApplyResources(Me.mnuEServices, "mnuEServices")
        '
        'mnuSendClientEmail
        '
        Me.mnuSendClientEmail.Index = 0
        resources.ApplyResources(Me.mnuSendClientEmail, "mnuSendClientEmail")
        '
        'mnuSendClientEmail2
        '
        Me.mnuSendClientEmail2.Index = 1
        resources.ApplyResources(Me.mnuSendClientEmail2, "mnuSendClientEmail2")
        '
        'mnuSendClientSMS
        '
        Me.mnuSendClientSMS.Index = 2
        resources.ApplyResources(Me.mnuSendClientSMS, "mnuSendClientSMS")
        '
        'mnuTT
        '
        Me.mnuTT.Index = 3
        resources.ApplyResources(Me.mnuTT, "mnuTT")
        '
        'mnuPickupReq
        '
        Me.mnuPickupReq.Index = 4
        resources.ApplyResources(Me.mnuPickupReq, "mnuPickupReq")
        '
        'mnuUpdateCOD
        '
        Me.mnuUpdateCOD.Index = 5
        resources.ApplyResources(Me.mnuUpdateCOD, "mnuUpdateCOD")
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 6
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 7
        resources.ApplyResources(Me.MenuItem9, "MenuItem9")
        '
        'mnuPNRangeOrder
        '
        Me.mnuPNRangeOrder.Index = 8
        resources.ApplyResources(Me.mnuPNRangeOrder, "mnuPNRangeOrder")
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 9
        resources.ApplyResources(Me.MenuItem10, "MenuItem10")
        '
        'mnuHelpMenu
        '
        Me.mnuHelpMenu.Index = 4
        Me.mnuHelpMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelp, Me.mnuVerInfo, Me.mnuSearchForUpdate})
        resources.ApplyResources(Me.mnuHelpMenu, "mnuHelpMenu")
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 0
        resources.ApplyResources(Me.mnuHelp, "mnuHelp")
        '
        'mnuVerInfo
        '
        Me.mnuVerInfo.Index = 1
        resources.ApplyResources(Me.mnuVerInfo, "mnuVerInfo")
        '
        'mnuSearchForUpdate
        '
        Me.mnuSearchForUpdate.Index = 2
        resources.ApplyResources(Me.mnuSearchForUpdate, "mnuSearchForUpdate")
        '
        'lblVer
        '
        resources.ApplyResources(Me.lblVer, "lblVer")
        Me.lblVer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblVer.Name = "lblVer"
        '
        'SBar
        '
        resources.ApplyResources(Me.SBar, "SBar")
        Me.SBar.Name = "SBar"
        Me.SBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpInfo, Me.sbpDate, Me.sbpTime})
        Me.SBar.ShowPanels = True
        Me.SBar.SizingGrip = False
        '
        'sbpInfo
        '
        Me.sbpInfo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        resources.ApplyResources(Me.sbpInfo, "sbpInfo")
        '
        'sbpDate
        '
        Me.sbpDate.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        resources.ApplyResources(Me.sbpDate, "sbpDate")
        '
        'sbpTime
        '
        Me.sbpTime.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        resources.ApplyResources(Me.sbpTime, "sbpTime")
        '
        'tmrMain
        '
        Me.tmrMain.Enabled = True
        Me.tmrMain.Interval = 1000
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.pctHome)
        Me.pnlButtons.Controls.Add(Me.pctSendData)
        Me.pnlButtons.Controls.Add(Me.pctDatabase)
        Me.pnlButtons.Controls.Add(Me.pctPrintList)
        Me.pnlButtons.Controls.Add(Me.pctPrint)
        Me.pnlButtons.Controls.Add(Me.pctHomeAni)
        Me.pnlButtons.Controls.Add(Me.pctSendDataAni)
        Me.pnlButtons.Controls.Add(Me.pctDatabaseAni)
        Me.pnlButtons.Controls.Add(Me.pctPrintListAni)
        Me.pnlButtons.Controls.Add(Me.pctPrintAni)
        resources.ApplyResources(Me.pnlButtons, "pnlButtons")
        Me.pnlButtons.Name = "pnlButtons"
        '
        'pctHome
        '
        Me.pctHome.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.pctHome, "pctHome")
        Me.pctHome.Name = "pctHome"
        Me.pctHome.TabStop = False
        '
        'pctSendData
        '
        resources.ApplyResources(Me.pctSendData, "pctSendData")
        Me.pctSendData.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(107, Byte), Integer))
        Me.pctSendData.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctSendData.Name = "pctSendData"
        Me.pctSendData.TabStop = False
        '
        'pctDatabase
        '
        Me.pctDatabase.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.pctDatabase, "pctDatabase")
        Me.pctDatabase.Name = "pctDatabase"
        Me.pctDatabase.TabStop = False
        '
        'pctPrintList
        '
        Me.pctPrintList.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.pctPrintList, "pctPrintList")
        Me.pctPrintList.Name = "pctPrintList"
        Me.pctPrintList.TabStop = False
        '
        'pctPrint
        '
        Me.pctPrint.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.pctPrint, "pctPrint")
        Me.pctPrint.Name = "pctPrint"
        Me.pctPrint.TabStop = False
        '
        'pctHomeAni
        '
        Me.pctHomeAni.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.pctHomeAni, "pctHomeAni")
        Me.pctHomeAni.Name = "pctHomeAni"
        Me.pctHomeAni.TabStop = False
        '
        'pctSendDataAni
        '
        resources.ApplyResources(Me.pctSendDataAni, "pctSendDataAni")
        Me.pctSendDataAni.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(107, Byte), Integer))
        Me.pctSendDataAni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctSendDataAni.Name = "pctSendDataAni"
        Me.pctSendDataAni.TabStop = False
        '
        'pctDatabaseAni
        '
        Me.pctDatabaseAni.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.pctDatabaseAni, "pctDatabaseAni")
        Me.pctDatabaseAni.Name = "pctDatabaseAni"
        Me.pctDatabaseAni.TabStop = False
        '
        'pctPrintListAni
        '
        Me.pctPrintListAni.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.pctPrintListAni, "pctPrintListAni")
        Me.pctPrintListAni.Name = "pctPrintListAni"
        Me.pctPrintListAni.TabStop = False
        '
        'pctPrintAni
        '
        Me.pctPrintAni.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.pctPrintAni, "pctPrintAni")
        Me.pctPrintAni.Name = "pctPrintAni"
        Me.pctPrintAni.TabStop = False
        '
        'tmrDataTransfer
        '
        Me.tmrDataTransfer.Interval = 20000
        '
        'tmrTooltip
        '
        Me.tmrTooltip.Enabled = True
        Me.tmrTooltip.Interval = 600000
        '
        'tmrCtrlProcess
        '
        Me.tmrCtrlProcess.Interval = 1000
        '
        'tmrUpdateSt
        '
        Me.tmrUpdateSt.Interval = 300000
        '
        'lblOnline
        '
        resources.ApplyResources(Me.lblOnline, "lblOnline")
        Me.lblOnline.ForeColor = System.Drawing.Color.LimeGreen
        Me.lblOnline.Name = "lblOnline"
        '
        'tmrOnline
        '
        Me.tmrOnline.Enabled = True
        Me.tmrOnline.Interval = 1800000
        '
        'grpSP
        '
        Me.grpSP.Controls.Add(Me.btnSP)
        Me.grpSP.Controls.Add(Me.lblSPStatus)
        Me.grpSP.Controls.Add(Me.txtSPValue)
        Me.grpSP.Controls.Add(Me.chbSP_RegCOD)
        resources.ApplyResources(Me.grpSP, "grpSP")
        Me.grpSP.Name = "grpSP"
        Me.grpSP.TabStop = False
        '
        'btnSP
        '
        resources.ApplyResources(Me.btnSP, "btnSP")
        Me.btnSP.Image = My.Resources.Resources.ready
        Me.btnSP.Name = "btnSP"
        '
        'lblSPStatus
        '
        resources.ApplyResources(Me.lblSPStatus, "lblSPStatus")
        Me.lblSPStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblSPStatus.Name = "lblSPStatus"
        '
        'txtSPValue
        '
        Me.txtSPValue.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtSPValue, "txtSPValue")
        Me.txtSPValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtSPValue.Name = "txtSPValue"
        '
        'chbSP_RegCOD
        '
        resources.ApplyResources(Me.chbSP_RegCOD, "chbSP_RegCOD")
        Me.chbSP_RegCOD.Name = "chbSP_RegCOD"
        Me.chbSP_RegCOD.UseVisualStyleBackColor = True
        '
        'lblWelcomeUser
        '
        resources.ApplyResources(Me.lblWelcomeUser, "lblWelcomeUser")
        Me.lblWelcomeUser.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblWelcomeUser.Name = "lblWelcomeUser"
        '
        'lnkNewUpdate
        '
        Me.lnkNewUpdate.ActiveLinkColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lnkNewUpdate, "lnkNewUpdate")
        Me.lnkNewUpdate.LinkColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lnkNewUpdate.Name = "lnkNewUpdate"
        Me.lnkNewUpdate.TabStop = True
        '
        'tmrUpdateApp
        '
        Me.tmrUpdateApp.Interval = 3600000
        '
        'tmrForcedUpdate
        '
        Me.tmrForcedUpdate.Interval = 500
        '
        'pbarForcedUpdate
        '
        resources.ApplyResources(Me.pbarForcedUpdate, "pbarForcedUpdate")
        Me.pbarForcedUpdate.ForeColor = System.Drawing.Color.Red
        Me.pbarForcedUpdate.Name = "pbarForcedUpdate"
        '
        'tmrCheckClient
        '
        Me.tmrCheckClient.Interval = 3600000
        '
        'lnkDotNetInstall
        '
        Me.lnkDotNetInstall.ActiveLinkColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lnkDotNetInstall, "lnkDotNetInstall")
        Me.lnkDotNetInstall.LinkColor = System.Drawing.Color.Red
        Me.lnkDotNetInstall.Name = "lnkDotNetInstall"
        Me.lnkDotNetInstall.TabStop = True
        '
        'pctOnline
        '
        resources.ApplyResources(Me.pctOnline, "pctOnline")
        Me.pctOnline.Name = "pctOnline"
        Me.pctOnline.TabStop = False
        Me.pctOnline.Tag = "0"
        '
        'pctWarning
        '
        resources.ApplyResources(Me.pctWarning, "pctWarning")
        Me.pctWarning.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctWarning.Name = "pctWarning"
        Me.pctWarning.TabStop = False
        '
        'pctLogo
        '
        resources.ApplyResources(Me.pctLogo, "pctLogo")
        Me.pctLogo.Image = My.Resources.Resources.glsconnect_background
        Me.pctLogo.Name = "pctLogo"
        Me.pctLogo.TabStop = False
        '
        'pctTooltip
        '
        resources.ApplyResources(Me.pctTooltip, "pctTooltip")
        Me.pctTooltip.Name = "pctTooltip"
        Me.pctTooltip.Radius = 40
        Me.pctTooltip.TabStop = False
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Controls.Add(Me.lnkDotNetInstall)
        Me.Controls.Add(Me.pbarForcedUpdate)
        Me.Controls.Add(Me.lblWelcomeUser)
        Me.Controls.Add(Me.grpSP)
        Me.Controls.Add(Me.lblOnline)
        Me.Controls.Add(Me.pctOnline)
        Me.Controls.Add(Me.pctWarning)
        Me.Controls.Add(Me.lblVer)
        Me.Controls.Add(Me.SBar)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.pctTooltip)
        Me.Controls.Add(Me.pctLogo)
        Me.Controls.Add(Me.lnkNewUpdate)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.Icon = My.Resources.Resources.BRIRODORIcon
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu
        Me.Name = "frmMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.sbpInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        CType(Me.pctHome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctSendData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctPrintList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctHomeAni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctSendDataAni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctDatabaseAni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctPrintListAni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctPrintAni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSP.ResumeLayout(False)
        Me.grpSP.PerformLayout()
        CType(Me.pctOnline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctTooltip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
