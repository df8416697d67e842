<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCtrlScan
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCtrlScan))
        Me.chbEnabled = New System.Windows.Forms.CheckBox()
        Me.lblFields = New System.Windows.Forms.Label()
        Me.txtFields = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        resources.ApplyResources(Me.chbEnabled, "chbEnabled")
        Me.chbEnabled.Name = "chbEnabled"
        resources.ApplyResources(Me.lblFields, "lblFields")
        Me.lblFields.Name = "lblFields"
        Me.txtFields.BackColor = System.Drawing.Color.FromArgb(255, 204, 0)
        Me.txtFields.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.txtFields, "txtFields")
        Me.txtFields.Name = "txtFields"
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0)
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.chbEnabled)
        Me.Controls.Add(Me.lblFields)
        Me.Controls.Add(Me.txtFields)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCtrlScan"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents chbEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents lblFields As System.Windows.Forms.Label
    Friend WithEvents txtFields As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
