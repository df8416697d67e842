<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParcelNum
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgvRanges As System.Windows.Forms.DataGridView
    Friend WithEvents colClientNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIClientNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colClientName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFrom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRemain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExport As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPds As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colB2C As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblClientNr As System.Windows.Forms.Label
    Friend WithEvents txtClientNr As System.Windows.Forms.TextBox
    Friend WithEvents lblIClientNr As System.Windows.Forms.Label
    Friend WithEvents txtIClientNr As System.Windows.Forms.TextBox
    Friend WithEvents lblClientName As System.Windows.Forms.Label
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents chbExport As System.Windows.Forms.CheckBox
    Friend WithEvents chbPds As System.Windows.Forms.CheckBox
    Friend WithEvents chbB2C As System.Windows.Forms.CheckBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParcelNum))
        Me.dgvRanges = New System.Windows.Forms.DataGridView()
        Me.colClientNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIClientNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colClientName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFrom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRemain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExport = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPds = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colB2C = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblClientNr = New System.Windows.Forms.Label()
        Me.txtClientNr = New System.Windows.Forms.TextBox()
        Me.lblIClientNr = New System.Windows.Forms.Label()
        Me.txtIClientNr = New System.Windows.Forms.TextBox()
        Me.lblClientName = New System.Windows.Forms.Label()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.chbExport = New System.Windows.Forms.CheckBox()
        Me.chbPds = New System.Windows.Forms.CheckBox()
        Me.chbB2C = New System.Windows.Forms.CheckBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.dgvRanges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvRanges
        '
        Me.dgvRanges.AllowUserToAddRows = False
        Me.dgvRanges.AllowUserToDeleteRows = False
        Me.dgvRanges.AutoGenerateColumns = False
        Me.dgvRanges.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colClientNr, Me.colIClientNr, Me.colClientName, Me.colFrom, Me.colTo, Me.colRemain, Me.colExport, Me.colPds, Me.colB2C})
        resources.ApplyResources(Me.dgvRanges, "dgvRanges")
        Me.dgvRanges.MultiSelect = False
        Me.dgvRanges.Name = "dgvRanges"
        Me.dgvRanges.ReadOnly = True
        Me.dgvRanges.RowHeadersVisible = False
        Me.dgvRanges.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'columns
        '
        Me.colClientNr.DataPropertyName = "clientnr"
        resources.ApplyResources(Me.colClientNr, "colClientNr")
        Me.colClientNr.Name = "colClientNr"
        Me.colIClientNr.DataPropertyName = "iclientnr"
        resources.ApplyResources(Me.colIClientNr, "colIClientNr")
        Me.colIClientNr.Name = "colIClientNr"
        Me.colClientName.DataPropertyName = "clientname"
        resources.ApplyResources(Me.colClientName, "colClientName")
        Me.colClientName.Name = "colClientName"
        Me.colFrom.DataPropertyName = "fromnr"
        resources.ApplyResources(Me.colFrom, "colFrom")
        Me.colFrom.Name = "colFrom"
        Me.colTo.DataPropertyName = "tonr"
        resources.ApplyResources(Me.colTo, "colTo")
        Me.colTo.Name = "colTo"
        Me.colRemain.DataPropertyName = "remain"
        resources.ApplyResources(Me.colRemain, "colRemain")
        Me.colRemain.Name = "colRemain"
        Me.colExport.DataPropertyName = "export"
        resources.ApplyResources(Me.colExport, "colExport")
        Me.colExport.Name = "colExport"
        Me.colPds.DataPropertyName = "pds"
        resources.ApplyResources(Me.colPds, "colPds")
        Me.colPds.Name = "colPds"
        Me.colB2C.DataPropertyName = "b2c"
        resources.ApplyResources(Me.colB2C, "colB2C")
        Me.colB2C.Name = "colB2C"
        '
        'range fields
        '
        resources.ApplyResources(Me.lblClientNr, "lblClientNr")
        Me.lblClientNr.Name = "lblClientNr"
        resources.ApplyResources(Me.txtClientNr, "txtClientNr")
        Me.txtClientNr.Name = "txtClientNr"
        resources.ApplyResources(Me.lblIClientNr, "lblIClientNr")
        Me.lblIClientNr.Name = "lblIClientNr"
        resources.ApplyResources(Me.txtIClientNr, "txtIClientNr")
        Me.txtIClientNr.Name = "txtIClientNr"
        resources.ApplyResources(Me.lblClientName, "lblClientName")
        Me.lblClientName.Name = "lblClientName"
        resources.ApplyResources(Me.txtClientName, "txtClientName")
        Me.txtClientName.Name = "txtClientName"
        resources.ApplyResources(Me.lblFrom, "lblFrom")
        Me.lblFrom.Name = "lblFrom"
        resources.ApplyResources(Me.txtFrom, "txtFrom")
        Me.txtFrom.Name = "txtFrom"
        resources.ApplyResources(Me.lblTo, "lblTo")
        Me.lblTo.Name = "lblTo"
        resources.ApplyResources(Me.txtTo, "txtTo")
        Me.txtTo.Name = "txtTo"
        resources.ApplyResources(Me.chbExport, "chbExport")
        Me.chbExport.Name = "chbExport"
        resources.ApplyResources(Me.chbPds, "chbPds")
        Me.chbPds.Name = "chbPds"
        resources.ApplyResources(Me.chbB2C, "chbB2C")
        Me.chbB2C.Name = "chbB2C"
        '
        'buttons
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        resources.ApplyResources(Me.btnRemove, "btnRemove")
        Me.btnRemove.Name = "btnRemove"
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        '
        'frmParcelNum
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0)
        Me.CancelButton = Me.btnClose
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgvRanges, Me.lblClientNr, Me.txtClientNr, Me.lblIClientNr, Me.txtIClientNr, Me.lblClientName, Me.txtClientName, Me.lblFrom, Me.txtFrom, Me.lblTo, Me.txtTo, Me.chbExport, Me.chbPds, Me.chbB2C, Me.btnAdd, Me.btnRemove, Me.btnClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = My.Resources.Resources.BRIRODORIcon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParcelNum"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.dgvRanges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
