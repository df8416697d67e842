<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangeZip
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
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblMyCity As System.Windows.Forms.Label
    Friend WithEvents lblMyAddress As System.Windows.Forms.Label
    Friend WithEvents lblMyZip As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChangeZip))
        Me.lblMyCity = New System.Windows.Forms.Label()
        Me.lblMyAddress = New System.Windows.Forms.Label()
        Me.lblMyZip = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblMyCity
        '
        Me.lblMyCity.AccessibleDescription = Nothing
        Me.lblMyCity.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMyCity, "lblMyCity")
        Me.lblMyCity.Font = Nothing
        Me.lblMyCity.Name = "lblMyCity"
        '
        'lblMyAddress
        '
        Me.lblMyAddress.AccessibleDescription = Nothing
        Me.lblMyAddress.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMyAddress, "lblMyAddress")
        Me.lblMyAddress.Font = Nothing
        Me.lblMyAddress.Name = "lblMyAddress"
        '
        'lblMyZip
        '
        Me.lblMyZip.AccessibleDescription = Nothing
        Me.lblMyZip.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMyZip, "lblMyZip")
        Me.lblMyZip.Font = Nothing
        Me.lblMyZip.Name = "lblMyZip"
        '
        'lblAddress
        '
        Me.lblAddress.AccessibleDescription = Nothing
        Me.lblAddress.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAddress, "lblAddress")
        Me.lblAddress.Font = Nothing
        Me.lblAddress.Name = "lblAddress"
        '
        'lblCity
        '
        Me.lblCity.AccessibleDescription = Nothing
        Me.lblCity.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.Font = Nothing
        Me.lblCity.Name = "lblCity"
        '
        'txtZip
        '
        Me.txtZip.AccessibleDescription = Nothing
        Me.txtZip.AccessibleName = Nothing
        resources.ApplyResources(Me.txtZip, "txtZip")
        Me.txtZip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtZip.BackgroundImage = Nothing
        Me.txtZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtZip.Name = "txtZip"
        '
        'btnOK
        '
        Me.btnOK.AccessibleDescription = Nothing
        Me.btnOK.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.BackgroundImage = Nothing
        Me.btnOK.Font = Nothing
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = Nothing
        Me.btnCancel.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackgroundImage = Nothing
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = Nothing
        Me.btnCancel.Name = "btnCancel"
        '
        'frmChangeZip
        '
        Me.AcceptButton = Me.btnOK
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtZip)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.lblCity)
        Me.Controls.Add(Me.lblMyZip)
        Me.Controls.Add(Me.lblMyAddress)
        Me.Controls.Add(Me.lblMyCity)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.Name = "frmChangeZip"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
