<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommonTest
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonTest))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblFolders = New System.Windows.Forms.Label()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblDataTransfer = New System.Windows.Forms.Label()
        Me.lblPclRangeNat = New System.Windows.Forms.Label()
        Me.lblPclRangeExp = New System.Windows.Forms.Label()
        Me.lblFoldersTT = New System.Windows.Forms.Label()
        Me.lblUpdateTT = New System.Windows.Forms.Label()
        Me.lblDataTransferTT = New System.Windows.Forms.Label()
        Me.lblPclRangeNatTT = New System.Windows.Forms.Label()
        Me.lblPclRangeExpTT = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AccessibleDescription = Nothing
        Me.lblTitle.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTitle.Name = "lblTitle"
        Me.ToolTip1.SetToolTip(Me.lblTitle, resources.GetString("lblTitle.ToolTip"))
        '
        'btnOk
        '
        Me.btnOk.AccessibleDescription = Nothing
        Me.btnOk.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.BackgroundImage = Nothing
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Name = "btnOk"
        Me.ToolTip1.SetToolTip(Me.btnOk, resources.GetString("btnOk.ToolTip"))
        '
        'lblFolders
        '
        Me.lblFolders.AccessibleDescription = Nothing
        Me.lblFolders.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFolders, "lblFolders")
        Me.lblFolders.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFolders.Name = "lblFolders"
        Me.ToolTip1.SetToolTip(Me.lblFolders, resources.GetString("lblFolders.ToolTip"))
        '
        'lblUpdate
        '
        Me.lblUpdate.AccessibleDescription = Nothing
        Me.lblUpdate.AccessibleName = Nothing
        resources.ApplyResources(Me.lblUpdate, "lblUpdate")
        Me.lblUpdate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUpdate.Name = "lblUpdate"
        Me.ToolTip1.SetToolTip(Me.lblUpdate, resources.GetString("lblUpdate.ToolTip"))
        '
        'lblDataTransfer
        '
        Me.lblDataTransfer.AccessibleDescription = Nothing
        Me.lblDataTransfer.AccessibleName = Nothing
        resources.ApplyResources(Me.lblDataTransfer, "lblDataTransfer")
        Me.lblDataTransfer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDataTransfer.Name = "lblDataTransfer"
        Me.ToolTip1.SetToolTip(Me.lblDataTransfer, resources.GetString("lblDataTransfer.ToolTip"))
        '
        'lblPclRangeNat
        '
        Me.lblPclRangeNat.AccessibleDescription = Nothing
        Me.lblPclRangeNat.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPclRangeNat, "lblPclRangeNat")
        Me.lblPclRangeNat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPclRangeNat.Name = "lblPclRangeNat"
        Me.ToolTip1.SetToolTip(Me.lblPclRangeNat, resources.GetString("lblPclRangeNat.ToolTip"))
        '
        'lblPclRangeExp
        '
        Me.lblPclRangeExp.AccessibleDescription = Nothing
        Me.lblPclRangeExp.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPclRangeExp, "lblPclRangeExp")
        Me.lblPclRangeExp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPclRangeExp.Name = "lblPclRangeExp"
        Me.ToolTip1.SetToolTip(Me.lblPclRangeExp, resources.GetString("lblPclRangeExp.ToolTip"))
        '
        'lblFoldersTT
        '
        Me.lblFoldersTT.AccessibleDescription = Nothing
        Me.lblFoldersTT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFoldersTT, "lblFoldersTT")
        Me.lblFoldersTT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFoldersTT.Name = "lblFoldersTT"
        Me.lblFoldersTT.Tag = "TestFoldersTT"
        Me.ToolTip1.SetToolTip(Me.lblFoldersTT, resources.GetString("lblFoldersTT.ToolTip"))
        '
        'lblUpdateTT
        '
        Me.lblUpdateTT.AccessibleDescription = Nothing
        Me.lblUpdateTT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblUpdateTT, "lblUpdateTT")
        Me.lblUpdateTT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUpdateTT.Name = "lblUpdateTT"
        Me.lblUpdateTT.Tag = "TestUpdateTT"
        Me.ToolTip1.SetToolTip(Me.lblUpdateTT, resources.GetString("lblUpdateTT.ToolTip"))
        '
        'lblDataTransferTT
        '
        Me.lblDataTransferTT.AccessibleDescription = Nothing
        Me.lblDataTransferTT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblDataTransferTT, "lblDataTransferTT")
        Me.lblDataTransferTT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDataTransferTT.Name = "lblDataTransferTT"
        Me.lblDataTransferTT.Tag = "TestDatatransferTT"
        Me.ToolTip1.SetToolTip(Me.lblDataTransferTT, resources.GetString("lblDataTransferTT.ToolTip"))
        '
        'lblPclRangeNatTT
        '
        Me.lblPclRangeNatTT.AccessibleDescription = Nothing
        Me.lblPclRangeNatTT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPclRangeNatTT, "lblPclRangeNatTT")
        Me.lblPclRangeNatTT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPclRangeNatTT.Name = "lblPclRangeNatTT"
        Me.lblPclRangeNatTT.Tag = "TestPclRangeNatTT"
        Me.ToolTip1.SetToolTip(Me.lblPclRangeNatTT, resources.GetString("lblPclRangeNatTT.ToolTip"))
        '
        'lblPclRangeExpTT
        '
        Me.lblPclRangeExpTT.AccessibleDescription = Nothing
        Me.lblPclRangeExpTT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPclRangeExpTT, "lblPclRangeExpTT")
        Me.lblPclRangeExpTT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPclRangeExpTT.Name = "lblPclRangeExpTT"
        Me.lblPclRangeExpTT.Tag = "TestPclRangeExpTT"
        Me.ToolTip1.SetToolTip(Me.lblPclRangeExpTT, resources.GetString("lblPclRangeExpTT.ToolTip"))
        '
        'frmCommonTest
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.lblPclRangeExpTT)
        Me.Controls.Add(Me.lblPclRangeNatTT)
        Me.Controls.Add(Me.lblDataTransferTT)
        Me.Controls.Add(Me.lblUpdateTT)
        Me.Controls.Add(Me.lblFoldersTT)
        Me.Controls.Add(Me.lblPclRangeExp)
        Me.Controls.Add(Me.lblPclRangeNat)
        Me.Controls.Add(Me.lblDataTransfer)
        Me.Controls.Add(Me.lblUpdate)
        Me.Controls.Add(Me.lblFolders)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnOk)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = Nothing
        Me.Name = "frmCommonTest"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblFolders As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lblDataTransfer As System.Windows.Forms.Label
    Friend WithEvents lblPclRangeNat As System.Windows.Forms.Label
    Friend WithEvents lblPclRangeExp As System.Windows.Forms.Label
    Friend WithEvents lblFoldersTT As System.Windows.Forms.Label
    Friend WithEvents lblUpdateTT As System.Windows.Forms.Label
    Friend WithEvents lblDataTransferTT As System.Windows.Forms.Label
    Friend WithEvents lblPclRangeNatTT As System.Windows.Forms.Label
    Friend WithEvents lblPclRangeExpTT As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
