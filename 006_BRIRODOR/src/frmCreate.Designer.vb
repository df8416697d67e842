<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreate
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreate))
        Me.chbOneCons = New System.Windows.Forms.CheckBox()
        Me.lblRemain = New System.Windows.Forms.Label()
        Me.txtRemain = New System.Windows.Forms.TextBox()
        Me.lblClientNr = New System.Windows.Forms.Label()
        Me.cmbParcelRange = New System.Windows.Forms.ComboBox()
        Me.grpParcelRange = New System.Windows.Forms.GroupBox()
        Me.txtClientRef = New System.Windows.Forms.TextBox()
        Me.lblClientRef = New System.Windows.Forms.Label()
        Me.lnkPrinter = New System.Windows.Forms.Label()
        Me.chbEmail = New System.Windows.Forms.CheckBox()
        Me.cmbConsig = New System.Windows.Forms.ComboBox()
        Me.dtpPrintDate = New System.Windows.Forms.DateTimePicker()
        Me.txtCod = New System.Windows.Forms.TextBox()
        Me.senderLbl = New System.Windows.Forms.Label()
        Me.byMCRB = New System.Windows.Forms.RadioButton()
        Me.byNameRB = New System.Windows.Forms.RadioButton()
        Me.sOptGB = New System.Windows.Forms.GroupBox()
        Me.cmbSender = New System.Windows.Forms.ComboBox()
        Me.consLbl = New System.Windows.Forms.Label()
        Me.content = New System.Windows.Forms.TextBox()
        Me.contentLbl = New System.Windows.Forms.Label()
        Me.allTheSame = New System.Windows.Forms.CheckBox()
        Me.countLbl = New System.Windows.Forms.Label()
        Me.txtCount = New System.Windows.Forms.TextBox()
        Me.txtCodRef = New System.Windows.Forms.TextBox()
        Me.dateLbl = New System.Windows.Forms.Label()
        Me.weightLbl = New System.Windows.Forms.Label()
        Me.weight = New System.Windows.Forms.TextBox()
        Me.palcelNumberLbl = New System.Windows.Forms.Label()
        Me.parcelNumber = New System.Windows.Forms.TextBox()
        Me.senderDetails = New System.Windows.Forms.Label()
        Me.consigneeDetails = New System.Windows.Forms.Label()
        Me.txtActNr = New System.Windows.Forms.Label()
        Me.lblCod = New System.Windows.Forms.Label()
        Me.lblCodRef = New System.Windows.Forms.Label()
        Me.lblCodCurr = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlPrintPos2x2 = New System.Windows.Forms.Panel()
        Me.lblPP2x2_4 = New System.Windows.Forms.Label()
        Me.lblPP2x2_3 = New System.Windows.Forms.Label()
        Me.lblPP2x2_2 = New System.Windows.Forms.Label()
        Me.lblPP2x2_1 = New System.Windows.Forms.Label()
        Me.pnlPrintPos4x1 = New System.Windows.Forms.Panel()
        Me.lblPP4x1_4 = New System.Windows.Forms.Label()
        Me.lblPP4x1_3 = New System.Windows.Forms.Label()
        Me.lblPP4x1_2 = New System.Windows.Forms.Label()
        Me.lblPP4x1_1 = New System.Windows.Forms.Label()
        Me.lblA4Info = New System.Windows.Forms.Label()
        Me.chbLateDelivery = New System.Windows.Forms.CheckBox()
        Me.chbCodByCard = New System.Windows.Forms.CheckBox()
        Me.chbCodByCash = New System.Windows.Forms.CheckBox()
        Me.dlgPrint = New System.Windows.Forms.PrintDialog()
        Me.pdocMain = New System.Drawing.Printing.PrintDocument()
        Me.txtSenderIdentityCardNumber = New System.Windows.Forms.TextBox()
        Me.lblSenderIdentityCardNumber = New System.Windows.Forms.Label()
        Me.btnPNRangeOrder = New BRIRODOR.RoundedButton()
        Me.btnEKAER = New BRIRODOR.RoundedButton()
        Me.pctSetPrinter = New BRIRODOR.RoundedPictureBox()
        Me.btnPrintA4 = New BRIRODOR.RoundedButton()
        Me.print = New BRIRODOR.RoundedButton()
        Me.btnNewSender = New BRIRODOR.RoundedButton()
        Me.btnRePrint = New BRIRODOR.RoundedButton()
        Me.btnNext = New BRIRODOR.RoundedButton()
        Me.btnPrev = New BRIRODOR.RoundedButton()
        Me.pctHelp = New BRIRODOR.RoundedPictureBox()
        Me.btnServices = New BRIRODOR.RoundedButton()
        Me.pctProduct = New BRIRODOR.RoundedPictureBox()
        Me.btnChange = New BRIRODOR.RoundedButton()
        Me.btnDB = New BRIRODOR.RoundedButton()
        Me.cancelBtn = New BRIRODOR.RoundedButton()
        Me.defaultBtn = New BRIRODOR.RoundedButton()
        Me.grpParcelRange.SuspendLayout()
        Me.sOptGB.SuspendLayout()
        Me.pnlPrintPos2x2.SuspendLayout()
        Me.pnlPrintPos4x1.SuspendLayout()
        CType(Me.pctSetPrinter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chbOneCons
        '
        Me.chbOneCons.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.chbOneCons, "chbOneCons")
        Me.chbOneCons.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.chbOneCons.Name = "chbOneCons"
        Me.chbOneCons.UseVisualStyleBackColor = False
        '
        'lblRemain
        '
        Me.lblRemain.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.lblRemain, "lblRemain")
        Me.lblRemain.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.lblRemain.Name = "lblRemain"
        '
        'txtRemain
        '
        Me.txtRemain.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtRemain, "txtRemain")
        Me.txtRemain.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.txtRemain.Name = "txtRemain"
        Me.txtRemain.ReadOnly = True
        Me.txtRemain.TabStop = False
        '
        'lblClientNr
        '
        Me.lblClientNr.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.lblClientNr, "lblClientNr")
        Me.lblClientNr.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.lblClientNr.Name = "lblClientNr"
        '
        'cmbParcelRange
        '
        resources.ApplyResources(Me.cmbParcelRange, "cmbParcelRange")
        Me.cmbParcelRange.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbParcelRange.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbParcelRange.BackColor = System.Drawing.Color.White
        Me.cmbParcelRange.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbParcelRange.DropDownWidth = 157
        Me.cmbParcelRange.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.cmbParcelRange.Name = "cmbParcelRange"
        Me.cmbParcelRange.TabStop = False
        '
        'grpParcelRange
        '
        Me.grpParcelRange.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        Me.grpParcelRange.Controls.Add(Me.lblClientNr)
        Me.grpParcelRange.Controls.Add(Me.cmbParcelRange)
        resources.ApplyResources(Me.grpParcelRange, "grpParcelRange")
        Me.grpParcelRange.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.grpParcelRange.Name = "grpParcelRange"
        Me.grpParcelRange.TabStop = False
        '
        'txtClientRef
        '
        Me.txtClientRef.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtClientRef, "txtClientRef")
        Me.txtClientRef.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.txtClientRef.Name = "txtClientRef"
        '
        'lblClientRef
        '
        Me.lblClientRef.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.lblClientRef, "lblClientRef")
        Me.lblClientRef.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.lblClientRef.Name = "lblClientRef"
        '
        'lnkPrinter
        '
        resources.ApplyResources(Me.lnkPrinter, "lnkPrinter")
        Me.lnkPrinter.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        Me.lnkPrinter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkPrinter.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.lnkPrinter.Name = "lnkPrinter"
        '
        'chbEmail
        '
        Me.chbEmail.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.chbEmail, "chbEmail")
        Me.chbEmail.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.chbEmail.Name = "chbEmail"
        Me.chbEmail.UseVisualStyleBackColor = False
        '
        'cmbConsig
        '
        Me.cmbConsig.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbConsig.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbConsig.BackColor = System.Drawing.Color.White
        Me.cmbConsig.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.cmbConsig, "cmbConsig")
        Me.cmbConsig.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.cmbConsig.Name = "cmbConsig"
        '
        'dtpPrintDate
        '
        Me.dtpPrintDate.CalendarForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.dtpPrintDate.CalendarTitleForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.dtpPrintDate, "dtpPrintDate")
        Me.dtpPrintDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpPrintDate.MaxDate = New Date(3999, 12, 31, 0, 0, 0, 0)
        Me.dtpPrintDate.Name = "dtpPrintDate"
        Me.dtpPrintDate.Value = New Date(2006, 6, 12, 0, 0, 0, 0)
        '
        'txtCod
        '
        resources.ApplyResources(Me.txtCod, "txtCod")
        Me.txtCod.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.txtCod.Name = "txtCod"
        '
        'senderLbl
        '
        Me.senderLbl.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.senderLbl, "senderLbl")
        Me.senderLbl.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.senderLbl.Name = "senderLbl"
        '
        'byMCRB
        '
        Me.byMCRB.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        Me.byMCRB.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.byMCRB, "byMCRB")
        Me.byMCRB.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.byMCRB.Name = "byMCRB"
        Me.byMCRB.UseVisualStyleBackColor = False
        '
        'byNameRB
        '
        Me.byNameRB.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        Me.byNameRB.Checked = True
        Me.byNameRB.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.byNameRB, "byNameRB")
        Me.byNameRB.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.byNameRB.Name = "byNameRB"
        Me.byNameRB.TabStop = True
        Me.byNameRB.UseVisualStyleBackColor = False
        '
        'sOptGB
        '
        Me.sOptGB.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        Me.sOptGB.Controls.Add(Me.byNameRB)
        Me.sOptGB.Controls.Add(Me.byMCRB)
        resources.ApplyResources(Me.sOptGB, "sOptGB")
        Me.sOptGB.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.sOptGB.Name = "sOptGB"
        Me.sOptGB.TabStop = False
        '
        'cmbSender
        '
        Me.cmbSender.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbSender.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbSender.BackColor = System.Drawing.Color.White
        Me.cmbSender.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSender.DropDownWidth = 369
        resources.ApplyResources(Me.cmbSender, "cmbSender")
        Me.cmbSender.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.cmbSender.Name = "cmbSender"
        '
        'consLbl
        '
        Me.consLbl.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.consLbl, "consLbl")
        Me.consLbl.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.consLbl.Name = "consLbl"
        '
        'content
        '
        Me.content.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.content, "content")
        Me.content.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.content.Name = "content"
        '
        'contentLbl
        '
        Me.contentLbl.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.contentLbl, "contentLbl")
        Me.contentLbl.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.contentLbl.Name = "contentLbl"
        '
        'allTheSame
        '
        Me.allTheSame.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        Me.allTheSame.Checked = True
        Me.allTheSame.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.allTheSame, "allTheSame")
        Me.allTheSame.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.allTheSame.Name = "allTheSame"
        Me.allTheSame.UseVisualStyleBackColor = False
        '
        'countLbl
        '
        Me.countLbl.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.countLbl, "countLbl")
        Me.countLbl.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.countLbl.Name = "countLbl"
        '
        'txtCount
        '
        Me.txtCount.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCount, "txtCount")
        Me.txtCount.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.txtCount.Name = "txtCount"
        '
        'txtCodRef
        '
        Me.txtCodRef.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCodRef, "txtCodRef")
        Me.txtCodRef.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.txtCodRef.Name = "txtCodRef"
        '
        'dateLbl
        '
        Me.dateLbl.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.dateLbl, "dateLbl")
        Me.dateLbl.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.dateLbl.Name = "dateLbl"
        '
        'weightLbl
        '
        Me.weightLbl.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.weightLbl, "weightLbl")
        Me.weightLbl.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.weightLbl.Name = "weightLbl"
        '
        'weight
        '
        Me.weight.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.weight, "weight")
        Me.weight.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.weight.Name = "weight"
        '
        'palcelNumberLbl
        '
        Me.palcelNumberLbl.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.palcelNumberLbl, "palcelNumberLbl")
        Me.palcelNumberLbl.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.palcelNumberLbl.Name = "palcelNumberLbl"
        '
        'parcelNumber
        '
        Me.parcelNumber.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.parcelNumber, "parcelNumber")
        Me.parcelNumber.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.parcelNumber.Name = "parcelNumber"
        Me.parcelNumber.ReadOnly = True
        Me.parcelNumber.TabStop = False
        '
        'senderDetails
        '
        Me.senderDetails.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.senderDetails, "senderDetails")
        Me.senderDetails.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.senderDetails.Name = "senderDetails"
        '
        'consigneeDetails
        '
        Me.consigneeDetails.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.consigneeDetails, "consigneeDetails")
        Me.consigneeDetails.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.consigneeDetails.Name = "consigneeDetails"
        '
        'txtActNr
        '
        Me.txtActNr.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.txtActNr, "txtActNr")
        Me.txtActNr.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.txtActNr.Name = "txtActNr"
        '
        'lblCod
        '
        Me.lblCod.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.lblCod, "lblCod")
        Me.lblCod.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.lblCod.Name = "lblCod"
        '
        'lblCodRef
        '
        Me.lblCodRef.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.lblCodRef, "lblCodRef")
        Me.lblCodRef.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.lblCodRef.Name = "lblCodRef"
        '
        'lblCodCurr
        '
        resources.ApplyResources(Me.lblCodCurr, "lblCodCurr")
        Me.lblCodCurr.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        Me.lblCodCurr.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.lblCodCurr.Name = "lblCodCurr"
        '
        'pnlPrintPos2x2
        '
        Me.pnlPrintPos2x2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPrintPos2x2.Controls.Add(Me.lblPP2x2_4)
        Me.pnlPrintPos2x2.Controls.Add(Me.lblPP2x2_3)
        Me.pnlPrintPos2x2.Controls.Add(Me.lblPP2x2_2)
        Me.pnlPrintPos2x2.Controls.Add(Me.lblPP2x2_1)
        resources.ApplyResources(Me.pnlPrintPos2x2, "pnlPrintPos2x2")
        Me.pnlPrintPos2x2.Name = "pnlPrintPos2x2"
        Me.ToolTip1.SetToolTip(Me.pnlPrintPos2x2, resources.GetString("pnlPrintPos2x2.ToolTip"))
        '
        'lblPP2x2_4
        '
        Me.lblPP2x2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPP2x2_4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.lblPP2x2_4, "lblPP2x2_4")
        Me.lblPP2x2_4.Name = "lblPP2x2_4"
        Me.ToolTip1.SetToolTip(Me.lblPP2x2_4, resources.GetString("lblPP2x2_4.ToolTip"))
        '
        'lblPP2x2_3
        '
        Me.lblPP2x2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPP2x2_3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.lblPP2x2_3, "lblPP2x2_3")
        Me.lblPP2x2_3.Name = "lblPP2x2_3"
        Me.ToolTip1.SetToolTip(Me.lblPP2x2_3, resources.GetString("lblPP2x2_3.ToolTip"))
        '
        'lblPP2x2_2
        '
        Me.lblPP2x2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPP2x2_2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.lblPP2x2_2, "lblPP2x2_2")
        Me.lblPP2x2_2.Name = "lblPP2x2_2"
        Me.ToolTip1.SetToolTip(Me.lblPP2x2_2, resources.GetString("lblPP2x2_2.ToolTip"))
        '
        'lblPP2x2_1
        '
        Me.lblPP2x2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPP2x2_1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.lblPP2x2_1, "lblPP2x2_1")
        Me.lblPP2x2_1.Name = "lblPP2x2_1"
        Me.ToolTip1.SetToolTip(Me.lblPP2x2_1, resources.GetString("lblPP2x2_1.ToolTip"))
        '
        'pnlPrintPos4x1
        '
        Me.pnlPrintPos4x1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPrintPos4x1.Controls.Add(Me.lblPP4x1_4)
        Me.pnlPrintPos4x1.Controls.Add(Me.lblPP4x1_3)
        Me.pnlPrintPos4x1.Controls.Add(Me.lblPP4x1_2)
        Me.pnlPrintPos4x1.Controls.Add(Me.lblPP4x1_1)
        resources.ApplyResources(Me.pnlPrintPos4x1, "pnlPrintPos4x1")
        Me.pnlPrintPos4x1.Name = "pnlPrintPos4x1"
        Me.ToolTip1.SetToolTip(Me.pnlPrintPos4x1, resources.GetString("pnlPrintPos4x1.ToolTip"))
        '
        'lblPP4x1_4
        '
        Me.lblPP4x1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPP4x1_4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.lblPP4x1_4, "lblPP4x1_4")
        Me.lblPP4x1_4.Name = "lblPP4x1_4"
        Me.ToolTip1.SetToolTip(Me.lblPP4x1_4, resources.GetString("lblPP4x1_4.ToolTip"))
        '
        'lblPP4x1_3
        '
        Me.lblPP4x1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPP4x1_3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.lblPP4x1_3, "lblPP4x1_3")
        Me.lblPP4x1_3.Name = "lblPP4x1_3"
        Me.ToolTip1.SetToolTip(Me.lblPP4x1_3, resources.GetString("lblPP4x1_3.ToolTip"))
        '
        'lblPP4x1_2
        '
        Me.lblPP4x1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPP4x1_2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.lblPP4x1_2, "lblPP4x1_2")
        Me.lblPP4x1_2.Name = "lblPP4x1_2"
        Me.ToolTip1.SetToolTip(Me.lblPP4x1_2, resources.GetString("lblPP4x1_2.ToolTip"))
        '
        'lblPP4x1_1
        '
        Me.lblPP4x1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPP4x1_1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.lblPP4x1_1, "lblPP4x1_1")
        Me.lblPP4x1_1.Name = "lblPP4x1_1"
        Me.ToolTip1.SetToolTip(Me.lblPP4x1_1, resources.GetString("lblPP4x1_1.ToolTip"))
        '
        'lblA4Info
        '
        Me.lblA4Info.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.lblA4Info, "lblA4Info")
        Me.lblA4Info.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.lblA4Info.Name = "lblA4Info"
        '
        'chbLateDelivery
        '
        Me.chbLateDelivery.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.chbLateDelivery, "chbLateDelivery")
        Me.chbLateDelivery.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.chbLateDelivery.Name = "chbLateDelivery"
        Me.chbLateDelivery.UseVisualStyleBackColor = False
        '
        'chbCodByCard
        '
        Me.chbCodByCard.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        Me.chbCodByCard.Checked = True
        Me.chbCodByCard.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chbCodByCard, "chbCodByCard")
        Me.chbCodByCard.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.chbCodByCard.Name = "chbCodByCard"
        Me.chbCodByCard.UseVisualStyleBackColor = False
        '
        'chbCodByCash
        '
        Me.chbCodByCash.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        Me.chbCodByCash.Checked = True
        Me.chbCodByCash.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chbCodByCash, "chbCodByCash")
        Me.chbCodByCash.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.chbCodByCash.Name = "chbCodByCash"
        Me.chbCodByCash.UseVisualStyleBackColor = False
        '
        'dlgPrint
        '
        Me.dlgPrint.AllowPrintToFile = False
        Me.dlgPrint.Document = Me.pdocMain
        Me.dlgPrint.ShowNetwork = False
        Me.dlgPrint.UseEXDialog = True
        '
        'pdocMain
        '
        Me.pdocMain.DocumentName = "BRIRODOR Connect"
        '
        'txtSenderIdentityCardNumber
        '
        Me.txtSenderIdentityCardNumber.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtSenderIdentityCardNumber, "txtSenderIdentityCardNumber")
        Me.txtSenderIdentityCardNumber.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.txtSenderIdentityCardNumber.Name = "txtSenderIdentityCardNumber"
        '
        'lblSenderIdentityCardNumber
        '
        Me.lblSenderIdentityCardNumber.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me.lblSenderIdentityCardNumber, "lblSenderIdentityCardNumber")
        Me.lblSenderIdentityCardNumber.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.lblSenderIdentityCardNumber.Name = "lblSenderIdentityCardNumber"
        '
        'btnPNRangeOrder
        '
        Me.btnPNRangeOrder.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.btnPNRangeOrder, "btnPNRangeOrder")
        Me.btnPNRangeOrder.ForeColor = System.Drawing.Color.White
        Me.btnPNRangeOrder.Name = "btnPNRangeOrder"
        Me.btnPNRangeOrder.Radius = 20
        Me.btnPNRangeOrder.UseVisualStyleBackColor = False
        '
        'btnEKAER
        '
        Me.btnEKAER.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.btnEKAER, "btnEKAER")
        Me.btnEKAER.ForeColor = System.Drawing.Color.White
        Me.btnEKAER.Name = "btnEKAER"
        Me.btnEKAER.Radius = 20
        Me.btnEKAER.UseVisualStyleBackColor = False
        '
        'pctSetPrinter
        '
        Me.pctSetPrinter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctSetPrinter.Image = My.Resources.Resources.nyomt_beall
        resources.ApplyResources(Me.pctSetPrinter, "pctSetPrinter")
        Me.pctSetPrinter.Name = "pctSetPrinter"
        Me.pctSetPrinter.Radius = 20
        Me.pctSetPrinter.TabStop = False
        '
        'btnPrintA4
        '
        Me.btnPrintA4.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.btnPrintA4, "btnPrintA4")
        Me.btnPrintA4.ForeColor = System.Drawing.Color.White
        Me.btnPrintA4.Name = "btnPrintA4"
        Me.btnPrintA4.Radius = 20
        Me.btnPrintA4.UseVisualStyleBackColor = False
        '
        'print
        '
        Me.print.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.print, "print")
        Me.print.ForeColor = System.Drawing.Color.White
        Me.print.Name = "print"
        Me.print.Radius = 20
        Me.print.UseVisualStyleBackColor = False
        '
        'btnNewSender
        '
        Me.btnNewSender.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.btnNewSender.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnNewSender, "btnNewSender")
        Me.btnNewSender.ForeColor = System.Drawing.Color.White
        Me.btnNewSender.Image = My.Resources.Resources.btnNew
        Me.btnNewSender.Name = "btnNewSender"
        Me.btnNewSender.Radius = 20
        Me.btnNewSender.UseVisualStyleBackColor = False
        '
        'btnRePrint
        '
        Me.btnRePrint.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.btnRePrint, "btnRePrint")
        Me.btnRePrint.ForeColor = System.Drawing.Color.White
        Me.btnRePrint.Name = "btnRePrint"
        Me.btnRePrint.Radius = 20
        Me.btnRePrint.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Radius = 20
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnPrev
        '
        Me.btnPrev.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.btnPrev, "btnPrev")
        Me.btnPrev.ForeColor = System.Drawing.Color.White
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Radius = 20
        Me.btnPrev.UseVisualStyleBackColor = False
        '
        'pctHelp
        '
        Me.pctHelp.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.pctHelp, "pctHelp")
        Me.pctHelp.Name = "pctHelp"
        Me.pctHelp.Radius = 20
        Me.pctHelp.TabStop = False
        '
        'btnServices
        '
        Me.btnServices.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.btnServices, "btnServices")
        Me.btnServices.ForeColor = System.Drawing.Color.White
        Me.btnServices.Name = "btnServices"
        Me.btnServices.Radius = 20
        Me.btnServices.UseVisualStyleBackColor = False
        '
        'pctProduct
        '
        Me.pctProduct.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.pctProduct.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.pctProduct, "pctProduct")
        Me.pctProduct.Name = "pctProduct"
        Me.pctProduct.Radius = 20
        Me.pctProduct.TabStop = False
        '
        'btnChange
        '
        Me.btnChange.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.btnChange.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnChange, "btnChange")
        Me.btnChange.ForeColor = System.Drawing.Color.White
        Me.btnChange.Image = My.Resources.Resources.btnNew
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Radius = 20
        Me.btnChange.UseVisualStyleBackColor = False
        '
        'btnDB
        '
        Me.btnDB.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.btnDB, "btnDB")
        Me.btnDB.ForeColor = System.Drawing.Color.White
        Me.btnDB.Image = My.Resources.Resources.database
        Me.btnDB.Name = "btnDB"
        Me.btnDB.Radius = 20
        Me.btnDB.TabStop = False
        Me.btnDB.UseVisualStyleBackColor = False
        '
        'cancelBtn
        '
        Me.cancelBtn.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.cancelBtn, "cancelBtn")
        Me.cancelBtn.ForeColor = System.Drawing.Color.White
        Me.cancelBtn.Name = "cancelBtn"
        Me.cancelBtn.Radius = 20
        Me.cancelBtn.UseVisualStyleBackColor = False
        '
        'defaultBtn
        '
        Me.defaultBtn.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.defaultBtn, "defaultBtn")
        Me.defaultBtn.ForeColor = System.Drawing.Color.White
        Me.defaultBtn.Name = "defaultBtn"
        Me.defaultBtn.Radius = 20
        Me.defaultBtn.UseVisualStyleBackColor = False
        '
        'frmCreate
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtSenderIdentityCardNumber)
        Me.Controls.Add(Me.lblSenderIdentityCardNumber)
        Me.Controls.Add(Me.btnPNRangeOrder)
        Me.Controls.Add(Me.chbCodByCash)
        Me.Controls.Add(Me.chbCodByCard)
        Me.Controls.Add(Me.btnEKAER)
        Me.Controls.Add(Me.chbLateDelivery)
        Me.Controls.Add(Me.pctSetPrinter)
        Me.Controls.Add(Me.pnlPrintPos4x1)
        Me.Controls.Add(Me.pnlPrintPos2x2)
        Me.Controls.Add(Me.lblA4Info)
        Me.Controls.Add(Me.btnPrintA4)
        Me.Controls.Add(Me.print)
        Me.Controls.Add(Me.btnNewSender)
        Me.Controls.Add(Me.btnRePrint)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.pctHelp)
        Me.Controls.Add(Me.btnServices)
        Me.Controls.Add(Me.pctProduct)
        Me.Controls.Add(Me.chbEmail)
        Me.Controls.Add(Me.txtClientRef)
        Me.Controls.Add(Me.txtRemain)
        Me.Controls.Add(Me.lblCodCurr)
        Me.Controls.Add(Me.txtCodRef)
        Me.Controls.Add(Me.txtCod)
        Me.Controls.Add(Me.weight)
        Me.Controls.Add(Me.txtCount)
        Me.Controls.Add(Me.content)
        Me.Controls.Add(Me.parcelNumber)
        Me.Controls.Add(Me.allTheSame)
        Me.Controls.Add(Me.lblClientRef)
        Me.Controls.Add(Me.grpParcelRange)
        Me.Controls.Add(Me.lblRemain)
        Me.Controls.Add(Me.chbOneCons)
        Me.Controls.Add(Me.btnChange)
        Me.Controls.Add(Me.btnDB)
        Me.Controls.Add(Me.lblCodRef)
        Me.Controls.Add(Me.lblCod)
        Me.Controls.Add(Me.txtActNr)
        Me.Controls.Add(Me.consigneeDetails)
        Me.Controls.Add(Me.senderDetails)
        Me.Controls.Add(Me.palcelNumberLbl)
        Me.Controls.Add(Me.cancelBtn)
        Me.Controls.Add(Me.weightLbl)
        Me.Controls.Add(Me.dateLbl)
        Me.Controls.Add(Me.countLbl)
        Me.Controls.Add(Me.contentLbl)
        Me.Controls.Add(Me.consLbl)
        Me.Controls.Add(Me.cmbConsig)
        Me.Controls.Add(Me.senderLbl)
        Me.Controls.Add(Me.sOptGB)
        Me.Controls.Add(Me.cmbSender)
        Me.Controls.Add(Me.defaultBtn)
        Me.Controls.Add(Me.lnkPrinter)
        Me.Controls.Add(Me.dtpPrintDate)
        Me.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.BRIRODORIcon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreate"
        Me.grpParcelRange.ResumeLayout(False)
        Me.sOptGB.ResumeLayout(False)
        Me.pnlPrintPos2x2.ResumeLayout(False)
        Me.pnlPrintPos4x1.ResumeLayout(False)
        CType(Me.pctSetPrinter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chbOneCons As System.Windows.Forms.CheckBox
    Friend WithEvents lblRemain As System.Windows.Forms.Label
    Friend WithEvents txtRemain As System.Windows.Forms.TextBox
    Friend WithEvents lblClientNr As System.Windows.Forms.Label
    Friend WithEvents cmbParcelRange As System.Windows.Forms.ComboBox
    Friend WithEvents grpParcelRange As System.Windows.Forms.GroupBox
    Friend WithEvents txtClientRef As System.Windows.Forms.TextBox
    Friend WithEvents lblClientRef As System.Windows.Forms.Label
    Friend WithEvents lnkPrinter As System.Windows.Forms.Label
    Friend WithEvents chbEmail As System.Windows.Forms.CheckBox
    Friend WithEvents pctProduct As BRIRODOR.RoundedPictureBox
    Friend WithEvents cmbConsig As System.Windows.Forms.ComboBox
    Friend WithEvents dtpPrintDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCod As System.Windows.Forms.TextBox
    Friend WithEvents senderLbl As System.Windows.Forms.Label
    Friend WithEvents byMCRB As System.Windows.Forms.RadioButton
    Friend WithEvents byNameRB As System.Windows.Forms.RadioButton
    Friend WithEvents sOptGB As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSender As System.Windows.Forms.ComboBox
    Friend WithEvents consLbl As System.Windows.Forms.Label
    Friend WithEvents content As System.Windows.Forms.TextBox
    Friend WithEvents contentLbl As System.Windows.Forms.Label
    Friend WithEvents allTheSame As System.Windows.Forms.CheckBox
    Friend WithEvents countLbl As System.Windows.Forms.Label
    Friend WithEvents txtCount As System.Windows.Forms.TextBox
    Friend WithEvents txtCodRef As System.Windows.Forms.TextBox
    Friend WithEvents dateLbl As System.Windows.Forms.Label
    Friend WithEvents weightLbl As System.Windows.Forms.Label
    Friend WithEvents weight As System.Windows.Forms.TextBox
    Friend WithEvents cancelBtn As BRIRODOR.RoundedButton
    Friend WithEvents palcelNumberLbl As System.Windows.Forms.Label
    Friend WithEvents parcelNumber As System.Windows.Forms.TextBox
    Friend WithEvents senderDetails As System.Windows.Forms.Label
    Friend WithEvents consigneeDetails As System.Windows.Forms.Label
    Friend WithEvents print As BRIRODOR.RoundedButton
    Friend WithEvents defaultBtn As BRIRODOR.RoundedButton
    Friend WithEvents lblCod As System.Windows.Forms.Label
    Friend WithEvents lblCodRef As System.Windows.Forms.Label
    Friend WithEvents btnDB As BRIRODOR.RoundedButton
    Friend WithEvents btnChange As BRIRODOR.RoundedButton
    Friend WithEvents lblCodCurr As System.Windows.Forms.Label
    Friend WithEvents btnServices As BRIRODOR.RoundedButton
    Friend WithEvents pctHelp As BRIRODOR.RoundedPictureBox
    Friend WithEvents btnPrev As BRIRODOR.RoundedButton
    Friend WithEvents btnNext As BRIRODOR.RoundedButton
    Friend WithEvents txtActNr As System.Windows.Forms.Label
    Friend WithEvents btnNewSender As BRIRODOR.RoundedButton
    Friend WithEvents btnRePrint As BRIRODOR.RoundedButton
    Friend WithEvents btnPrintA4 As BRIRODOR.RoundedButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblA4Info As System.Windows.Forms.Label
    Friend WithEvents dlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents pdocMain As System.Drawing.Printing.PrintDocument
    Friend WithEvents pnlPrintPos2x2 As System.Windows.Forms.Panel
    Friend WithEvents lblPP2x2_1 As System.Windows.Forms.Label
    Friend WithEvents lblPP2x2_4 As System.Windows.Forms.Label
    Friend WithEvents lblPP2x2_3 As System.Windows.Forms.Label
    Friend WithEvents lblPP2x2_2 As System.Windows.Forms.Label
    Friend WithEvents pnlPrintPos4x1 As System.Windows.Forms.Panel
    Friend WithEvents lblPP4x1_1 As System.Windows.Forms.Label
    Friend WithEvents lblPP4x1_4 As System.Windows.Forms.Label
    Friend WithEvents lblPP4x1_3 As System.Windows.Forms.Label
    Friend WithEvents lblPP4x1_2 As System.Windows.Forms.Label
    Friend WithEvents pctSetPrinter As BRIRODOR.RoundedPictureBox
    Friend WithEvents chbLateDelivery As System.Windows.Forms.CheckBox
    Friend WithEvents btnEKAER As BRIRODOR.RoundedButton
    Friend WithEvents chbCodByCard As System.Windows.Forms.CheckBox
    Friend WithEvents chbCodByCash As System.Windows.Forms.CheckBox
    Friend WithEvents btnPNRangeOrder As BRIRODOR.RoundedButton
    Friend WithEvents txtSenderIdentityCardNumber As TextBox
    Friend WithEvents lblSenderIdentityCardNumber As Label
End Class
