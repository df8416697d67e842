Partial Class frmEmptyDb
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cancelBtn As System.Windows.Forms.Button
    Friend WithEvents okBtn As System.Windows.Forms.Button
    Friend WithEvents oldPwdLbl As System.Windows.Forms.Label
    Friend WithEvents oldPwd As System.Windows.Forms.TextBox
    Friend WithEvents pctHelp As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmptyDb))
        Me.cancelBtn = New System.Windows.Forms.Button()
        Me.okBtn = New System.Windows.Forms.Button()
        Me.oldPwdLbl = New System.Windows.Forms.Label()
        Me.oldPwd = New System.Windows.Forms.TextBox()
        Me.pctHelp = New System.Windows.Forms.PictureBox()
        CType(Me.pctHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cancelBtn
        '
        Me.cancelBtn.AccessibleDescription = Nothing
        Me.cancelBtn.AccessibleName = Nothing
        resources.ApplyResources(Me.cancelBtn, "cancelBtn")
        Me.cancelBtn.BackgroundImage = Nothing
        Me.cancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancelBtn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cancelBtn.Name = "cancelBtn"
        '
        'okBtn
        '
        Me.okBtn.AccessibleDescription = Nothing
        Me.okBtn.AccessibleName = Nothing
        resources.ApplyResources(Me.okBtn, "okBtn")
        Me.okBtn.BackgroundImage = Nothing
        Me.okBtn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.okBtn.Name = "okBtn"
        '
        'oldPwdLbl
        '
        Me.oldPwdLbl.AccessibleDescription = Nothing
        Me.oldPwdLbl.AccessibleName = Nothing
        resources.ApplyResources(Me.oldPwdLbl, "oldPwdLbl")
        Me.oldPwdLbl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.oldPwdLbl.Name = "oldPwdLbl"
        '
        'oldPwd
        '
        Me.oldPwd.AccessibleDescription = Nothing
        Me.oldPwd.AccessibleName = Nothing
        resources.ApplyResources(Me.oldPwd, "oldPwd")
        Me.oldPwd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.oldPwd.BackgroundImage = Nothing
        Me.oldPwd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.oldPwd.Name = "oldPwd"
        '
        'pctHelp
        '
        Me.pctHelp.AccessibleDescription = Nothing
        Me.pctHelp.AccessibleName = Nothing
        resources.ApplyResources(Me.pctHelp, "pctHelp")
        Me.pctHelp.BackgroundImage = Nothing
        Me.pctHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctHelp.Font = Nothing
        Me.pctHelp.ImageLocation = Nothing
        Me.pctHelp.Name = "pctHelp"
        Me.pctHelp.TabStop = False
        '
        'frmEmptyDb
        '
        Me.AcceptButton = Me.okBtn
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.cancelBtn
        Me.Controls.Add(Me.pctHelp)
        Me.Controls.Add(Me.cancelBtn)
        Me.Controls.Add(Me.okBtn)
        Me.Controls.Add(Me.oldPwdLbl)
        Me.Controls.Add(Me.oldPwd)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = Nothing
        Me.Name = "frmEmptyDb"
        Me.ShowInTaskbar = False
        CType(Me.pctHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
