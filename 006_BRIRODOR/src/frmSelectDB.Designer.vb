<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectDB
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
    Friend WithEvents cancelBtn As System.Windows.Forms.Button
    Friend WithEvents okBtn As System.Windows.Forms.Button
    Friend WithEvents lstDBs As System.Windows.Forms.ListBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectDB))
        Me.lstDBs = New System.Windows.Forms.ListBox()
        Me.cancelBtn = New System.Windows.Forms.Button()
        Me.okBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstDBs
        '
        Me.lstDBs.AccessibleDescription = Nothing
        Me.lstDBs.AccessibleName = Nothing
        resources.ApplyResources(Me.lstDBs, "lstDBs")
        Me.lstDBs.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lstDBs.BackgroundImage = Nothing
        Me.lstDBs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstDBs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstDBs.Name = "lstDBs"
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
        Me.okBtn.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.okBtn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.okBtn.Name = "okBtn"
        '
        'frmSelectDB
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.okBtn)
        Me.Controls.Add(Me.lstDBs)
        Me.Controls.Add(Me.cancelBtn)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = Nothing
        Me.Name = "frmSelectDB"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub

End Class
