<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPNRangeOrder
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
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents pctInfo As System.Windows.Forms.PictureBox
    Friend WithEvents grpParcelRange As System.Windows.Forms.GroupBox
    Friend WithEvents lblClientNr As System.Windows.Forms.Label
    Friend WithEvents cmbParcelRange As System.Windows.Forms.ComboBox
    Friend WithEvents chbIsExport As System.Windows.Forms.CheckBox
    Friend WithEvents txtRemain As System.Windows.Forms.TextBox
    Friend WithEvents lblRemain As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPNRangeOrder))
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpParcelRange = New System.Windows.Forms.GroupBox()
        Me.lblClientNr = New System.Windows.Forms.Label()
        Me.cmbParcelRange = New System.Windows.Forms.ComboBox()
        Me.chbIsExport = New System.Windows.Forms.CheckBox()
        Me.txtRemain = New System.Windows.Forms.TextBox()
        Me.lblRemain = New System.Windows.Forms.Label()
        Me.pctInfo = New System.Windows.Forms.PictureBox()
        Me.grpParcelRange.SuspendLayout()
        CType(Me.pctInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOk
        '
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.Name = "btnOk"
        '
        'lblNotes
        '
        resources.ApplyResources(Me.lblNotes, "lblNotes")
        Me.lblNotes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblNotes.Name = "lblNotes"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'grpParcelRange
        '
        Me.grpParcelRange.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.grpParcelRange.Controls.Add(Me.lblClientNr)
        Me.grpParcelRange.Controls.Add(Me.cmbParcelRange)
        resources.ApplyResources(Me.grpParcelRange, "grpParcelRange")
        Me.grpParcelRange.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpParcelRange.Name = "grpParcelRange"
        Me.grpParcelRange.TabStop = False
        '
        'lblClientNr
        '
        Me.lblClientNr.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.lblClientNr, "lblClientNr")
        Me.lblClientNr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblClientNr.Name = "lblClientNr"
        '
        'cmbParcelRange
        '
        resources.ApplyResources(Me.cmbParcelRange, "cmbParcelRange")
        Me.cmbParcelRange.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbParcelRange.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbParcelRange.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmbParcelRange.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbParcelRange.DropDownWidth = 157
        Me.cmbParcelRange.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.cmbParcelRange.Name = "cmbParcelRange"
        Me.cmbParcelRange.TabStop = False
        '
        'chbIsExport
        '
        Me.chbIsExport.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.chbIsExport, "chbIsExport")
        Me.chbIsExport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chbIsExport.Name = "chbIsExport"
        Me.chbIsExport.UseVisualStyleBackColor = False
        '
        'txtRemain
        '
        Me.txtRemain.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.txtRemain, "txtRemain")
        Me.txtRemain.Name = "txtRemain"
        Me.txtRemain.ReadOnly = True
        Me.txtRemain.TabStop = False
        '
        'lblRemain
        '
        Me.lblRemain.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me.lblRemain, "lblRemain")
        Me.lblRemain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblRemain.Name = "lblRemain"
        '
        'pctInfo
        '
        resources.ApplyResources(Me.pctInfo, "pctInfo")
        Me.pctInfo.Name = "pctInfo"
        Me.pctInfo.TabStop = False
        '
        'frmPNRangeOrder
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.txtRemain)
        Me.Controls.Add(Me.lblRemain)
        Me.Controls.Add(Me.chbIsExport)
        Me.Controls.Add(Me.grpParcelRange)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pctInfo)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.btnOk)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPNRangeOrder"
        Me.Icon = My.Resources.Resources.BRIRODORIcon
        Me.ShowInTaskbar = False
        Me.grpParcelRange.ResumeLayout(False)
        CType(Me.pctInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
