<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSMSNumberInput
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSMSNumberInput))
        Me.cmbSMS = New System.Windows.Forms.ComboBox()
        Me.txtSMS = New System.Windows.Forms.TextBox()
        Me.okBtn = New System.Windows.Forms.Button()
        Me.sOptGB = New System.Windows.Forms.GroupBox()
        Me.lblCountryCallNum = New System.Windows.Forms.Label()
        Me.cancelBtn = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblPclID = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sOptGB.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbSMS
        '
        Me.cmbSMS.AccessibleDescription = Nothing
        Me.cmbSMS.AccessibleName = Nothing
        resources.ApplyResources(Me.cmbSMS, "cmbSMS")
        Me.cmbSMS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmbSMS.BackgroundImage = Nothing
        Me.cmbSMS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSMS.Font = Nothing
        Me.cmbSMS.FormattingEnabled = True
        Me.cmbSMS.Name = "cmbSMS"
        '
        'txtSMS
        '
        Me.txtSMS.AccessibleDescription = Nothing
        Me.txtSMS.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSMS, "txtSMS")
        Me.txtSMS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSMS.BackgroundImage = Nothing
        Me.txtSMS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtSMS.Name = "txtSMS"
        '
        'okBtn
        '
        Me.okBtn.AccessibleDescription = Nothing
        Me.okBtn.AccessibleName = Nothing
        resources.ApplyResources(Me.okBtn, "okBtn")
        Me.okBtn.BackgroundImage = Nothing
        Me.okBtn.Name = "okBtn"
        '
        'sOptGB
        '
        Me.sOptGB.AccessibleDescription = Nothing
        Me.sOptGB.AccessibleName = Nothing
        resources.ApplyResources(Me.sOptGB, "sOptGB")
        Me.sOptGB.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.sOptGB.BackgroundImage = Nothing
        Me.sOptGB.Controls.Add(Me.lblCountryCallNum)
        Me.sOptGB.Controls.Add(Me.cmbSMS)
        Me.sOptGB.Controls.Add(Me.txtSMS)
        Me.sOptGB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sOptGB.Name = "sOptGB"
        Me.sOptGB.TabStop = False
        '
        'lblCountryCallNum
        '
        Me.lblCountryCallNum.AccessibleDescription = Nothing
        Me.lblCountryCallNum.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCountryCallNum, "lblCountryCallNum")
        Me.lblCountryCallNum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCountryCallNum.Name = "lblCountryCallNum"
        '
        'cancelBtn
        '
        Me.cancelBtn.AccessibleDescription = Nothing
        Me.cancelBtn.AccessibleName = Nothing
        resources.ApplyResources(Me.cancelBtn, "cancelBtn")
        Me.cancelBtn.BackgroundImage = Nothing
        Me.cancelBtn.Name = "cancelBtn"
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.lblAddress)
        Me.GroupBox1.Controls.Add(Me.lblCity)
        Me.GroupBox1.Controls.Add(Me.lblName)
        Me.GroupBox1.Controls.Add(Me.lblPclID)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblAddress
        '
        Me.lblAddress.AccessibleDescription = Nothing
        Me.lblAddress.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAddress, "lblAddress")
        Me.lblAddress.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblAddress.Name = "lblAddress"
        '
        'lblCity
        '
        Me.lblCity.AccessibleDescription = Nothing
        Me.lblCity.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblCity.Name = "lblCity"
        '
        'lblName
        '
        Me.lblName.AccessibleDescription = Nothing
        Me.lblName.AccessibleName = Nothing
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblName.Name = "lblName"
        '
        'lblPclID
        '
        Me.lblPclID.AccessibleDescription = Nothing
        Me.lblPclID.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPclID, "lblPclID")
        Me.lblPclID.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblPclID.Name = "lblPclID"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'frmSMSNumberInput
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.BackgroundImage = Nothing
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cancelBtn)
        Me.Controls.Add(Me.sOptGB)
        Me.Controls.Add(Me.okBtn)
        Me.Font = Nothing
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = Nothing
        Me.Name = "frmSMSNumberInput"
        Me.sOptGB.ResumeLayout(False)
        Me.sOptGB.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmbSMS As ComboBox
    Friend WithEvents txtSMS As TextBox
    Friend WithEvents okBtn As Button
    Friend WithEvents sOptGB As GroupBox
    Friend WithEvents lblCountryCallNum As Label
    Friend WithEvents cancelBtn As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblAddress As Label
    Friend WithEvents lblCity As Label
    Friend WithEvents lblName As Label
    Friend WithEvents lblPclID As Label
    Friend WithEvents Label4 As Label
End Class
