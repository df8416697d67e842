Partial Class frmTrackAndTrace
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgvParcels As System.Windows.Forms.DataGridView
    Friend WithEvents lnkTT As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClose As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrackAndTrace))
        Me.dgvParcels = New System.Windows.Forms.DataGridView()
        Me.lnkTT = New System.Windows.Forms.LinkLabel()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.dgvParcels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        resources.ApplyResources(Me.dgvParcels, "dgvParcels")
        Me.dgvParcels.AllowUserToAddRows = False
        Me.dgvParcels.AllowUserToDeleteRows = False
        Me.dgvParcels.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.dgvParcels.Name = "dgvParcels"
        Me.dgvParcels.ReadOnly = True
        Me.dgvParcels.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        resources.ApplyResources(Me.lnkTT, "lnkTT")
        Me.lnkTT.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.lnkTT.LinkColor = System.Drawing.Color.FromArgb(255, 204, 0)
        Me.lnkTT.Name = "lnkTT"
        Me.lnkTT.UseMnemonic = False
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.CancelButton = Me.btnClose
        Me.Controls.Add(Me.dgvParcels)
        Me.Controls.Add(Me.lnkTT)
        Me.Controls.Add(Me.btnClose)
        Me.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0)
        Me.Name = "frmTrackAndTrace"
        Me.ShowInTaskbar = False
        CType(Me.dgvParcels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

End Class
