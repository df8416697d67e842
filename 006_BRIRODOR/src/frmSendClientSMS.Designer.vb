<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendClientSMS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents lstParcels As System.Windows.Forms.ListView
    Friend WithEvents colParcelNr As System.Windows.Forms.ColumnHeader
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCity As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSMS As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCOD As System.Windows.Forms.ColumnHeader
    Friend WithEvents colText As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendClientSMS))
        Me.lblText = New System.Windows.Forms.Label()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.lstParcels = New System.Windows.Forms.ListView()
        Me.colParcelNr = New System.Windows.Forms.ColumnHeader()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.colCity = New System.Windows.Forms.ColumnHeader()
        Me.colSMS = New System.Windows.Forms.ColumnHeader()
        Me.colCOD = New System.Windows.Forms.ColumnHeader()
        Me.colText = New System.Windows.Forms.ColumnHeader()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        resources.ApplyResources(Me.lblText, "lblText")
        Me.lblText.Name = "lblText"
        resources.ApplyResources(Me.txtText, "txtText")
        Me.txtText.Name = "txtText"
        Me.lstParcels.CheckBoxes = True
        Me.lstParcels.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colParcelNr, Me.colName, Me.colCity, Me.colSMS, Me.colCOD, Me.colText})
        Me.lstParcels.FullRowSelect = True
        Me.lstParcels.View = System.Windows.Forms.View.Details
        resources.ApplyResources(Me.lstParcels, "lstParcels")
        Me.lstParcels.Name = "lstParcels"
        resources.ApplyResources(Me.colParcelNr, "colParcelNr")
        resources.ApplyResources(Me.colName, "colName")
        resources.ApplyResources(Me.colCity, "colCity")
        resources.ApplyResources(Me.colSMS, "colSMS")
        resources.ApplyResources(Me.colCOD, "colCOD")
        resources.ApplyResources(Me.colText, "colText")
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        '
        'frmSendClientSMS
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(243, 243, 243)
        Me.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.CancelButton = Me.btnClose
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.lstParcels)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = My.Resources.Resources.BRIRODORIcon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSendClientSMS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
