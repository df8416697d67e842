Partial Class frmDeletePwd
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
    Friend WithEvents oldPwd As System.Windows.Forms.TextBox
    Friend WithEvents newPwd As System.Windows.Forms.TextBox
    Friend WithEvents newPwdAgain As System.Windows.Forms.TextBox
    Friend WithEvents oldPwdLbl As System.Windows.Forms.Label
    Friend WithEvents newPwdLbl As System.Windows.Forms.Label
    Friend WithEvents newPwdAgainLbl As System.Windows.Forms.Label
    Friend WithEvents cancelBtn As System.Windows.Forms.Button
    Friend WithEvents okBtn As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeletePwd))
        Me.oldPwd = New System.Windows.Forms.TextBox()
        Me.newPwd = New System.Windows.Forms.TextBox()
        Me.newPwdAgain = New System.Windows.Forms.TextBox()
        Me.oldPwdLbl = New System.Windows.Forms.Label()
        Me.newPwdLbl = New System.Windows.Forms.Label()
        Me.newPwdAgainLbl = New System.Windows.Forms.Label()
        Me.cancelBtn = New System.Windows.Forms.Button()
        Me.okBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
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
        'newPwd
        '
        Me.newPwd.AccessibleDescription = Nothing
        Me.newPwd.AccessibleName = Nothing
        resources.ApplyResources(Me.newPwd, "newPwd")
        Me.newPwd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.newPwd.BackgroundImage = Nothing
        Me.newPwd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.newPwd.Name = "newPwd"
        '
        'newPwdAgain
        '
        Me.newPwdAgain.AccessibleDescription = Nothing
        Me.newPwdAgain.AccessibleName = Nothing
        resources.ApplyResources(Me.newPwdAgain, "newPwdAgain")
        Me.newPwdAgain.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.newPwdAgain.BackgroundImage = Nothing
        Me.newPwdAgain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.newPwdAgain.Name = "newPwdAgain"
        '
        'oldPwdLbl
        '
        Me.oldPwdLbl.AccessibleDescription = Nothing
        Me.oldPwdLbl.AccessibleName = Nothing
        resources.ApplyResources(Me.oldPwdLbl, "oldPwdLbl")
        Me.oldPwdLbl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.oldPwdLbl.Name = "oldPwdLbl"
        '
        'newPwdLbl
        '
        Me.newPwdLbl.AccessibleDescription = Nothing
        Me.newPwdLbl.AccessibleName = Nothing
        resources.ApplyResources(Me.newPwdLbl, "newPwdLbl")
        Me.newPwdLbl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.newPwdLbl.Name = "newPwdLbl"
        '
        'newPwdAgainLbl
        '
        Me.newPwdAgainLbl.AccessibleDescription = Nothing
        Me.newPwdAgainLbl.AccessibleName = Nothing
        resources.ApplyResources(Me.newPwdAgainLbl, "newPwdAgainLbl")
        Me.newPwdAgainLbl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.newPwdAgainLbl.Name = "newPwdAgainLbl"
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
        'frmDeletePwd
        '
        Me.AcceptButton = Me.okBtn
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.cancelBtn
        Me.Controls.Add(Me.cancelBtn)
        Me.Controls.Add(Me.okBtn)
        Me.Controls.Add(Me.newPwdAgainLbl)
        Me.Controls.Add(Me.newPwdLbl)
        Me.Controls.Add(Me.oldPwdLbl)
        Me.Controls.Add(Me.newPwdAgain)
        Me.Controls.Add(Me.newPwd)
        Me.Controls.Add(Me.oldPwd)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDeletePwd"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
