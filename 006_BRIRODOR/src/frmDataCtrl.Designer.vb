<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataCtrl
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataCtrl))
        Me.btnCancel = New RoundedButton()
        Me.ppdLabelList = New System.Windows.Forms.PrintPreviewDialog()
        Me.pnlProcess = New System.Windows.Forms.Panel()
        Me.pnlProcIn = New System.Windows.Forms.Panel()
        Me.grpParcel = New System.Windows.Forms.GroupBox()
        Me.lblCurr = New System.Windows.Forms.Label()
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
        Me.grpConsig = New System.Windows.Forms.GroupBox()
        Me.txtPCHouseNumberInfo = New System.Windows.Forms.TextBox()
        Me.lblPCHouseNumberInfo = New System.Windows.Forms.Label()
        Me.txtPCHouseNumber = New System.Windows.Forms.TextBox()
        Me.lblPCHouseNumber = New System.Windows.Forms.Label()
        Me.txtPCPhone = New System.Windows.Forms.TextBox()
        Me.lblPCPhone = New System.Windows.Forms.Label()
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
        Me.grpSender = New System.Windows.Forms.GroupBox()
        Me.txtPSHouseNumberInfo = New System.Windows.Forms.TextBox()
        Me.lblPSHouseNumberInfo = New System.Windows.Forms.Label()
        Me.txtPSHouseNumber = New System.Windows.Forms.TextBox()
        Me.lblPSHouseNumber = New System.Windows.Forms.Label()
        Me.txtPSPhone = New System.Windows.Forms.TextBox()
        Me.lblPSPhone = New System.Windows.Forms.Label()
        Me.txtPSContact = New System.Windows.Forms.TextBox()
        Me.txtPSCountry = New System.Windows.Forms.TextBox()
        Me.txtPSZip = New System.Windows.Forms.TextBox()
        Me.txtPSCity = New System.Windows.Forms.TextBox()
        Me.txtPSAddress = New System.Windows.Forms.TextBox()
        Me.txtPSName = New System.Windows.Forms.TextBox()
        Me.lblPSContact = New System.Windows.Forms.Label()
        Me.lblPSCountry = New System.Windows.Forms.Label()
        Me.lblPSZip = New System.Windows.Forms.Label()
        Me.lblPSCity = New System.Windows.Forms.Label()
        Me.lblPSAddress = New System.Windows.Forms.Label()
        Me.lblPSName = New System.Windows.Forms.Label()
        Me.vsbPreview = New System.Windows.Forms.VScrollBar()
        Me.btnOK = New RoundedButton()
        Me.pnlProcess.SuspendLayout()
        Me.pnlProcIn.SuspendLayout()
        Me.grpParcel.SuspendLayout()
        Me.grpConsig.SuspendLayout()
        Me.grpSender.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'ppdLabelList
        '
        resources.ApplyResources(Me.ppdLabelList, "ppdLabelList")
        Me.ppdLabelList.Name = "ppdLabelList"
        '
        'pnlProcess
        '
        Me.pnlProcess.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pnlProcess.Controls.Add(Me.pnlProcIn)
        Me.pnlProcess.Controls.Add(Me.vsbPreview)
        Me.pnlProcess.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.pnlProcess, "pnlProcess")
        Me.pnlProcess.Name = "pnlProcess"
        '
        'pnlProcIn
        '
        Me.pnlProcIn.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pnlProcIn.Controls.Add(Me.grpParcel)
        Me.pnlProcIn.Controls.Add(Me.grpConsig)
        Me.pnlProcIn.Controls.Add(Me.grpSender)
        Me.pnlProcIn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.pnlProcIn, "pnlProcIn")
        Me.pnlProcIn.Name = "pnlProcIn"
        '
        'grpParcel
        '
        Me.grpParcel.Controls.Add(Me.lblCurr)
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
        'lblCurr
        '
        resources.ApplyResources(Me.lblCurr, "lblCurr")
        Me.lblCurr.Name = "lblCurr"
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
        'grpConsig
        '
        Me.grpConsig.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.grpConsig.Controls.Add(Me.txtPCHouseNumberInfo)
        Me.grpConsig.Controls.Add(Me.lblPCHouseNumberInfo)
        Me.grpConsig.Controls.Add(Me.txtPCHouseNumber)
        Me.grpConsig.Controls.Add(Me.lblPCHouseNumber)
        Me.grpConsig.Controls.Add(Me.txtPCPhone)
        Me.grpConsig.Controls.Add(Me.lblPCPhone)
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
        Me.grpConsig.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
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
        'grpSender
        '
        Me.grpSender.Controls.Add(Me.txtPSHouseNumberInfo)
        Me.grpSender.Controls.Add(Me.lblPSHouseNumberInfo)
        Me.grpSender.Controls.Add(Me.txtPSHouseNumber)
        Me.grpSender.Controls.Add(Me.lblPSHouseNumber)
        Me.grpSender.Controls.Add(Me.txtPSPhone)
        Me.grpSender.Controls.Add(Me.lblPSPhone)
        Me.grpSender.Controls.Add(Me.txtPSContact)
        Me.grpSender.Controls.Add(Me.txtPSCountry)
        Me.grpSender.Controls.Add(Me.txtPSZip)
        Me.grpSender.Controls.Add(Me.txtPSCity)
        Me.grpSender.Controls.Add(Me.txtPSAddress)
        Me.grpSender.Controls.Add(Me.txtPSName)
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
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'frmDataCtrl
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.pnlProcess)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.BRIRODORIcon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataCtrl"
        Me.ShowInTaskbar = False
        Me.pnlProcess.ResumeLayout(False)
        Me.pnlProcIn.ResumeLayout(False)
        Me.grpParcel.ResumeLayout(False)
        Me.grpParcel.PerformLayout()
        Me.grpConsig.ResumeLayout(False)
        Me.grpConsig.PerformLayout()
        Me.grpSender.ResumeLayout(False)
        Me.grpSender.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ppdLabelList As PrintPreviewDialog
    Friend WithEvents btnCancel As RoundedButton
    Friend WithEvents pnlProcess As Panel
    Friend WithEvents pnlProcIn As Panel
    Friend WithEvents grpSender As GroupBox
    Friend WithEvents grpParcel As GroupBox
    Friend WithEvents lblPCodRef As Label
    Friend WithEvents lblPClientRef As Label
    Friend WithEvents lblPCod As Label
    Friend WithEvents lblPWeight As Label
    Friend WithEvents lblPContent As Label
    Friend WithEvents grpConsig As GroupBox
    Friend WithEvents txtPCContact As System.Windows.Forms.TextBox
    Friend WithEvents txtPCCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtPCZip As System.Windows.Forms.TextBox
    Friend WithEvents txtPCCity As System.Windows.Forms.TextBox
    Friend WithEvents txtPCAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtPCName As System.Windows.Forms.TextBox
    Friend WithEvents txtPCMatchCode As System.Windows.Forms.TextBox
    Friend WithEvents lblPCMatchCode As System.Windows.Forms.Label
    Friend WithEvents lblPCContact As System.Windows.Forms.Label
    Friend WithEvents lblPCCountry As System.Windows.Forms.Label
    Friend WithEvents lblPCZip As System.Windows.Forms.Label
    Friend WithEvents lblPCCity As System.Windows.Forms.Label
    Friend WithEvents lblPCAddress As System.Windows.Forms.Label
    Friend WithEvents lblPCName As System.Windows.Forms.Label
    Friend WithEvents txtPClientRef As System.Windows.Forms.TextBox
    Friend WithEvents txtPCodRef As System.Windows.Forms.TextBox
    Friend WithEvents txtPCod As System.Windows.Forms.TextBox
    Friend WithEvents txtPWeight As System.Windows.Forms.TextBox
    Friend WithEvents txtPContent As System.Windows.Forms.TextBox
    Friend WithEvents txtPSContact As System.Windows.Forms.TextBox
    Friend WithEvents txtPSCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtPSZip As System.Windows.Forms.TextBox
    Friend WithEvents txtPSCity As System.Windows.Forms.TextBox
    Friend WithEvents txtPSAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtPSName As System.Windows.Forms.TextBox
    Friend WithEvents lblPSContact As System.Windows.Forms.Label
    Friend WithEvents lblPSCountry As System.Windows.Forms.Label
    Friend WithEvents lblPSZip As System.Windows.Forms.Label
    Friend WithEvents lblPSCity As System.Windows.Forms.Label
    Friend WithEvents lblPSAddress As System.Windows.Forms.Label
    Friend WithEvents lblPSName As System.Windows.Forms.Label
    Friend WithEvents vsbPreview As System.Windows.Forms.VScrollBar
    Friend WithEvents txtPCEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblPCEmail As System.Windows.Forms.Label
    Friend WithEvents btnOK As RoundedButton
    Friend WithEvents txtPCPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblPCPhone As System.Windows.Forms.Label
    Friend WithEvents txtPSPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblPSPhone As System.Windows.Forms.Label
    Friend WithEvents txtPCHouseNumberInfo As System.Windows.Forms.TextBox
    Friend WithEvents lblPCHouseNumberInfo As System.Windows.Forms.Label
    Friend WithEvents txtPCHouseNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblPCHouseNumber As System.Windows.Forms.Label
    Friend WithEvents txtPSHouseNumberInfo As System.Windows.Forms.TextBox
    Friend WithEvents lblPSHouseNumberInfo As System.Windows.Forms.Label
    Friend WithEvents txtPSHouseNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblPSHouseNumber As System.Windows.Forms.Label
    Friend WithEvents lblCurr As System.Windows.Forms.Label
End Class
