<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmListForPrint2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmListForPrint2))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuLabels = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddLabel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportLabels = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteLabels = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMultiple = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuReprint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRevertSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtility = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuScanClientRef = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrinterSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnAddLabel = New System.Windows.Forms.ToolStripButton()
        Me.btnImportLabels = New System.Windows.Forms.ToolStripButton()
        Me.btnDeleteLabels = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrintAll = New System.Windows.Forms.ToolStripButton()
        Me.btnPrintSelected = New System.Windows.Forms.ToolStripButton()
        Me.btnMultiple = New System.Windows.Forms.ToolStripButton()
        Me.btnReprint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.btnClearSelection = New System.Windows.Forms.ToolStripButton()
        Me.btnSelectX = New System.Windows.Forms.ToolStripButton()
        Me.btnRevertSelection = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnScanClientRef = New System.Windows.Forms.ToolStripButton()
        Me.btnPrinterSettings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmbInvoicing = New System.Windows.Forms.ToolStripComboBox()
        Me.txtFilter = New System.Windows.Forms.ToolStripTextBox()
        Me.SBar1 = New System.Windows.Forms.StatusBar()
        Me.pnlInfo = New System.Windows.Forms.StatusBarPanel()
        Me.pnlSelected = New System.Windows.Forms.StatusBarPanel()
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.colSel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colParcelNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colConsignee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colToMatchcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colZipCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCountry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCOD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCODRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colClientRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colInvoicing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colServices = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pdocMain = New System.Drawing.Printing.PrintDocument()
        Me.dlgPrint = New System.Windows.Forms.PrintDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuMain.SuspendLayout
        Me.ToolStrip1.SuspendLayout
        CType(Me.pnlInfo,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.pnlSelected,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.dgvList,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLabels, Me.mnuPrint, Me.mnuSelect, Me.mnuUtility})
        resources.ApplyResources(Me.mnuMain, "mnuMain")
        Me.mnuMain.Name = "mnuMain"
        '
        'mnuLabels
        '
        Me.mnuLabels.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddLabel, Me.mnuImportLabels, Me.mnuDeleteLabels})
        Me.mnuLabels.Image = My.Resources.Resources.uj_cimke
        Me.mnuLabels.Name = "mnuLabels"
        resources.ApplyResources(Me.mnuLabels, "mnuLabels")
        '
        'mnuAddLabel
        '
        Me.mnuAddLabel.Image = My.Resources.Resources.uj_cimke
        Me.mnuAddLabel.Name = "mnuAddLabel"
        resources.ApplyResources(Me.mnuAddLabel, "mnuAddLabel")
        '
        'mnuImportLabels
        '
        Me.mnuImportLabels.Image = My.Resources.Resources.cimke_adat_imp
        Me.mnuImportLabels.Name = "mnuImportLabels"
        resources.ApplyResources(Me.mnuImportLabels, "mnuImportLabels")
        '
        'mnuDeleteLabels
        '
        Me.mnuDeleteLabels.Image = My.Resources.Resources.kij_cimk_torl
        Me.mnuDeleteLabels.Name = "mnuDeleteLabels"
        resources.ApplyResources(Me.mnuDeleteLabels, "mnuDeleteLabels")
        '
        'mnuPrint
        '
        Me.mnuPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintAll, Me.mnuPrintSelected, Me.mnuMultiple, Me.ToolStripMenuItem1, Me.mnuReprint})
        Me.mnuPrint.Image = My.Resources.Resources.nyomt_mindet
        Me.mnuPrint.Name = "mnuPrint"
        resources.ApplyResources(Me.mnuPrint, "mnuPrint")
        '
        'mnuPrintAll
        '
        Me.mnuPrintAll.Image = My.Resources.Resources.nyomt_mindet
        Me.mnuPrintAll.Name = "mnuPrintAll"
        resources.ApplyResources(Me.mnuPrintAll, "mnuPrintAll")
        '
        'mnuPrintSelected
        '
        Me.mnuPrintSelected.Image = My.Resources.Resources.nyomt_kij_nyomt
        Me.mnuPrintSelected.Name = "mnuPrintSelected"
        resources.ApplyResources(Me.mnuPrintSelected, "mnuPrintSelected")
        '
        'mnuMultiple
        '
        Me.mnuMultiple.Image = My.Resources.Resources.nyomt_egybol_tobbet
        Me.mnuMultiple.Name = "mnuMultiple"
        resources.ApplyResources(Me.mnuMultiple, "mnuMultiple")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'mnuReprint
        '
        Me.mnuReprint.Image = My.Resources.Resources.nyomt_ujra
        Me.mnuReprint.Name = "mnuReprint"
        resources.ApplyResources(Me.mnuReprint, "mnuReprint")
        '
        'mnuSelect
        '
        Me.mnuSelect.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelectAll, Me.mnuClearSelection, Me.mnuSelectX, Me.mnuRevertSelection})
        Me.mnuSelect.Image = My.Resources.Resources.kijelol_mind
        Me.mnuSelect.Name = "mnuSelect"
        resources.ApplyResources(Me.mnuSelect, "mnuSelect")
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Image = My.Resources.Resources.kijelol_mind
        Me.mnuSelectAll.Name = "mnuSelectAll"
        resources.ApplyResources(Me.mnuSelectAll, "mnuSelectAll")
        '
        'mnuClearSelection
        '
        Me.mnuClearSelection.Image = My.Resources.Resources.kijelol_torl
        Me.mnuClearSelection.Name = "mnuClearSelection"
        resources.ApplyResources(Me.mnuClearSelection, "mnuClearSelection")
        '
        'mnuSelectX
        '
        Me.mnuSelectX.Image = My.Resources.Resources.kijelol_x
        Me.mnuSelectX.Name = "mnuSelectX"
        resources.ApplyResources(Me.mnuSelectX, "mnuSelectX")
        '
        'mnuRevertSelection
        '
        Me.mnuRevertSelection.Image = My.Resources.Resources.kijelol_megford
        Me.mnuRevertSelection.Name = "mnuRevertSelection"
        resources.ApplyResources(Me.mnuRevertSelection, "mnuRevertSelection")
        '
        'mnuUtility
        '
        Me.mnuUtility.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuScanClientRef, Me.mnuPrinterSettings})
        Me.mnuUtility.Image = My.Resources.Resources.nyomt_beall
        Me.mnuUtility.Name = "mnuUtility"
        resources.ApplyResources(Me.mnuUtility, "mnuUtility")
        '
        'mnuScanClientRef
        '
        Me.mnuScanClientRef.Image = My.Resources.Resources.Bardcode_Scanner
        Me.mnuScanClientRef.Name = "mnuScanClientRef"
        resources.ApplyResources(Me.mnuScanClientRef, "mnuScanClientRef")
        '
        'mnuPrinterSettings
        '
        Me.mnuPrinterSettings.Image = My.Resources.Resources.nyomt_beall
        Me.mnuPrinterSettings.Name = "mnuPrinterSettings"
        resources.ApplyResources(Me.mnuPrinterSettings, "mnuPrinterSettings")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddLabel, Me.btnImportLabels, Me.btnDeleteLabels, Me.ToolStripSeparator1, Me.btnPrintAll, Me.btnPrintSelected, Me.btnMultiple, Me.btnReprint, Me.ToolStripSeparator2, Me.btnSelectAll, Me.btnClearSelection, Me.btnSelectX, Me.btnRevertSelection, Me.ToolStripSeparator3, Me.btnScanClientRef, Me.btnPrinterSettings, Me.ToolStripSeparator4, Me.btnHelp, Me.cmbInvoicing, Me.txtFilter})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'btnAddLabel
        '
        Me.btnAddLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddLabel.Image = My.Resources.Resources.uj_cimke
        resources.ApplyResources(Me.btnAddLabel, "btnAddLabel")
        Me.btnAddLabel.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.btnAddLabel.Name = "btnAddLabel"
        '
        'btnImportLabels
        '
        Me.btnImportLabels.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImportLabels.Image = My.Resources.Resources.cimke_adat_imp
        resources.ApplyResources(Me.btnImportLabels, "btnImportLabels")
        Me.btnImportLabels.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.btnImportLabels.Name = "btnImportLabels"
        '
        'btnDeleteLabels
        '
        Me.btnDeleteLabels.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteLabels.Image = My.Resources.Resources.kij_cimk_torl
        resources.ApplyResources(Me.btnDeleteLabels, "btnDeleteLabels")
        Me.btnDeleteLabels.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.btnDeleteLabels.Name = "btnDeleteLabels"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'btnPrintAll
        '
        Me.btnPrintAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrintAll.Image = My.Resources.Resources.nyomt_mindet
        resources.ApplyResources(Me.btnPrintAll, "btnPrintAll")
        Me.btnPrintAll.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.btnPrintAll.Name = "btnPrintAll"
        '
        'btnPrintSelected
        '
        Me.btnPrintSelected.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrintSelected.Image = My.Resources.Resources.nyomt_kij_nyomt
        resources.ApplyResources(Me.btnPrintSelected, "btnPrintSelected")
        Me.btnPrintSelected.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.btnPrintSelected.Name = "btnPrintSelected"
        '
        'btnMultiple
        '
        Me.btnMultiple.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMultiple.Image = My.Resources.Resources.nyomt_egybol_tobbet
        resources.ApplyResources(Me.btnMultiple, "btnMultiple")
        Me.btnMultiple.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.btnMultiple.Name = "btnMultiple"
        '
        'btnReprint
        '
        Me.btnReprint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnReprint.Image = My.Resources.Resources.nyomt_ujra
        resources.ApplyResources(Me.btnReprint, "btnReprint")
        Me.btnReprint.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.btnReprint.Name = "btnReprint"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'btnSelectAll
        '
        Me.btnSelectAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelectAll.Image = My.Resources.Resources.kijelol_mind
        resources.ApplyResources(Me.btnSelectAll, "btnSelectAll")
        Me.btnSelectAll.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.btnSelectAll.Name = "btnSelectAll"
        '
        'btnClearSelection
        '
        Me.btnClearSelection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClearSelection.Image = My.Resources.Resources.kijelol_torl
        resources.ApplyResources(Me.btnClearSelection, "btnClearSelection")
        Me.btnClearSelection.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.btnClearSelection.Name = "btnClearSelection"
        '
        'btnSelectX
        '
        Me.btnSelectX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSelectX.Image = My.Resources.Resources.kijelol_x
        resources.ApplyResources(Me.btnSelectX, "btnSelectX")
        Me.btnSelectX.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.btnSelectX.Name = "btnSelectX"
        '
        'btnRevertSelection
        '
        Me.btnRevertSelection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRevertSelection.Image = My.Resources.Resources.kijelol_megford
        resources.ApplyResources(Me.btnRevertSelection, "btnRevertSelection")
        Me.btnRevertSelection.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.btnRevertSelection.Name = "btnRevertSelection"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'btnScanClientRef
        '
        Me.btnScanClientRef.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnScanClientRef.Image = My.Resources.Resources.Bardcode_Scanner
        resources.ApplyResources(Me.btnScanClientRef, "btnScanClientRef")
        Me.btnScanClientRef.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.btnScanClientRef.Name = "btnScanClientRef"
        '
        'btnPrinterSettings
        '
        Me.btnPrinterSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrinterSettings.Image = My.Resources.Resources.nyomt_beall
        resources.ApplyResources(Me.btnPrinterSettings, "btnPrinterSettings")
        Me.btnPrinterSettings.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.btnPrinterSettings.Name = "btnPrinterSettings"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'btnHelp
        '
        Me.btnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnHelp.Image = My.Resources.Resources.Help
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.btnHelp.Name = "btnHelp"
        '
        'cmbInvoicing
        '
        Me.cmbInvoicing.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmbInvoicing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbInvoicing, "cmbInvoicing")
        Me.cmbInvoicing.Margin = New System.Windows.Forms.Padding(1, 0, 10, 0)
        Me.cmbInvoicing.Name = "cmbInvoicing"
        '
        'txtFilter
        '
        Me.txtFilter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.txtFilter, "txtFilter")
        Me.txtFilter.ForeColor = System.Drawing.Color.Black
        Me.txtFilter.Name = "txtFilter"
        '
        'SBar1
        '
        resources.ApplyResources(Me.SBar1, "SBar1")
        Me.SBar1.Name = "SBar1"
        Me.SBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlInfo, Me.pnlSelected})
        Me.SBar1.ShowPanels = true
        '
        'pnlInfo
        '
        Me.pnlInfo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        resources.ApplyResources(Me.pnlInfo, "pnlInfo")
        '
        'pnlSelected
        '
        resources.ApplyResources(Me.pnlSelected, "pnlSelected")
        Me.pnlSelected.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = false
        Me.dgvList.AllowUserToDeleteRows = false
        Me.dgvList.AllowUserToResizeRows = false
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSel, Me.colParcelNr, Me.colDate, Me.colSender, Me.colConsignee, Me.colToMatchcode, Me.colZipCode, Me.colCity, Me.colAddress, Me.colCountry, Me.colCount, Me.colCOD, Me.colCODRef, Me.colClientRef, Me.colWeight, Me.colInvoicing, Me.colContent, Me.colServices})
        resources.ApplyResources(Me.dgvList, "dgvList")
        Me.dgvList.MultiSelect = false
        Me.dgvList.Name = "dgvList"
        Me.dgvList.RowHeadersVisible = false
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colSel
        '
        Me.colSel.DataPropertyName = "sel"
        resources.ApplyResources(Me.colSel, "colSel")
        Me.colSel.Name = "colSel"
        '
        'colParcelNr
        '
        Me.colParcelNr.DataPropertyName = "firstpnr"
        resources.ApplyResources(Me.colParcelNr, "colParcelNr")
        Me.colParcelNr.Name = "colParcelNr"
        Me.colParcelNr.ReadOnly = true
        '
        'colDate
        '
        Me.colDate.DataPropertyName = "imported1"
        resources.ApplyResources(Me.colDate, "colDate")
        Me.colDate.Name = "colDate"
        Me.colDate.ReadOnly = true
        '
        'colSender
        '
        Me.colSender.DataPropertyName = "from_name"
        resources.ApplyResources(Me.colSender, "colSender")
        Me.colSender.Name = "colSender"
        Me.colSender.ReadOnly = true
        '
        'colConsignee
        '
        Me.colConsignee.DataPropertyName = "to_name"
        resources.ApplyResources(Me.colConsignee, "colConsignee")
        Me.colConsignee.Name = "colConsignee"
        Me.colConsignee.ReadOnly = true
        '
        'colToMatchcode
        '
        Me.colToMatchcode.DataPropertyName = "to_matchcode"
        resources.ApplyResources(Me.colToMatchcode, "colToMatchcode")
        Me.colToMatchcode.Name = "colToMatchcode"
        '
        'colZipCode
        '
        Me.colZipCode.DataPropertyName = "to_zip"
        resources.ApplyResources(Me.colZipCode, "colZipCode")
        Me.colZipCode.Name = "colZipCode"
        Me.colZipCode.ReadOnly = true
        '
        'colCity
        '
        Me.colCity.DataPropertyName = "to_city"
        resources.ApplyResources(Me.colCity, "colCity")
        Me.colCity.Name = "colCity"
        Me.colCity.ReadOnly = true
        '
        'colAddress
        '
        Me.colAddress.DataPropertyName = "to_address"
        resources.ApplyResources(Me.colAddress, "colAddress")
        Me.colAddress.Name = "colAddress"
        Me.colAddress.ReadOnly = true
        '
        'colCountry
        '
        Me.colCountry.DataPropertyName = "to_country"
        resources.ApplyResources(Me.colCountry, "colCountry")
        Me.colCountry.Name = "colCountry"
        Me.colCountry.ReadOnly = true
        '
        'colCount
        '
        Me.colCount.DataPropertyName = "pcount"
        resources.ApplyResources(Me.colCount, "colCount")
        Me.colCount.Name = "colCount"
        Me.colCount.ReadOnly = true
        '
        'colCOD
        '
        Me.colCOD.DataPropertyName = "cod1"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCOD.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.colCOD, "colCOD")
        Me.colCOD.Name = "colCOD"
        Me.colCOD.ReadOnly = true
        '
        'colCODRef
        '
        Me.colCODRef.DataPropertyName = "codref"
        resources.ApplyResources(Me.colCODRef, "colCODRef")
        Me.colCODRef.Name = "colCODRef"
        Me.colCODRef.ReadOnly = true
        '
        'colClientRef
        '
        Me.colClientRef.DataPropertyName = "clientref"
        resources.ApplyResources(Me.colClientRef, "colClientRef")
        Me.colClientRef.Name = "colClientRef"
        Me.colClientRef.ReadOnly = true
        '
        'colWeight
        '
        Me.colWeight.DataPropertyName = "weight1"
        resources.ApplyResources(Me.colWeight, "colWeight")
        Me.colWeight.Name = "colWeight"
        Me.colWeight.ReadOnly = true
        '
        'colInvoicing
        '
        Me.colInvoicing.DataPropertyName = "clname"
        resources.ApplyResources(Me.colInvoicing, "colInvoicing")
        Me.colInvoicing.Name = "colInvoicing"
        Me.colInvoicing.ReadOnly = true
        '
        'colContent
        '
        Me.colContent.DataPropertyName = "info"
        resources.ApplyResources(Me.colContent, "colContent")
        Me.colContent.Name = "colContent"
        Me.colContent.ReadOnly = true
        '
        'colServices
        '
        Me.colServices.DataPropertyName = "svc"
        resources.ApplyResources(Me.colServices, "colServices")
        Me.colServices.Name = "colServices"
        Me.colServices.ReadOnly = true
        '
        'pdocMain
        '
        Me.pdocMain.DocumentName = "BRIRODOR Connect"
        '
        'dlgPrint
        '
        Me.dlgPrint.Document = Me.pdocMain
        '
        'FrmListForPrint2
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.dgvList)
        Me.Controls.Add(Me.SBar1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.ForeColor = System.Drawing.Color.Black
        Me.MainMenuStrip = Me.mnuMain
        Me.MinimizeBox = false
        Me.Name = "FrmListForPrint2"
        Me.Icon = My.Resources.Resources.BRIRODORIcon
        Me.mnuMain.ResumeLayout(false)
        Me.mnuMain.PerformLayout
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        CType(Me.pnlInfo,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pnlSelected,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.dgvList,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuLabels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtility As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddLabel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportLabels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteLabels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMultiple As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuReprint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClearSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRevertSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScanClientRef As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrinterSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddLabel As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnImportLabels As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDeleteLabels As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPrintAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrintSelected As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMultiple As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnReprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSelectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnClearSelection As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSelectX As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRevertSelection As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnScanClientRef As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrinterSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents SBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents pnlInfo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlSelected As System.Windows.Forms.StatusBarPanel
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents pdocMain As System.Drawing.Printing.PrintDocument
    Friend WithEvents dlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtFilter As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents cmbInvoicing As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents colSel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colParcelNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSender As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colConsignee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colToMatchcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colZipCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCountry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCOD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCODRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colClientRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvoicing As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServices As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
