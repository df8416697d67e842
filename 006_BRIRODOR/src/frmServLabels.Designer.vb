<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServLabels
    Inherits System.Windows.Forms.Form

    'Form foverrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents BodyPict As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chbNotAgain As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmServLabels))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.chbNotAgain = New System.Windows.Forms.CheckBox()
        Me.BodyPict = New System.Windows.Forms.PictureBox()
        Me.pnlMain.SuspendLayout()
        CType(Me.BodyPict, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AccessibleDescription = Nothing
        Me.lblTitle.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Font = Nothing
        Me.lblTitle.Name = "lblTitle"
        '
        'pnlMain
        '
        Me.pnlMain.AccessibleDescription = Nothing
        Me.pnlMain.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlMain, "pnlMain")
        Me.pnlMain.BackgroundImage = Nothing
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.BodyPict)
        Me.pnlMain.Font = Nothing
        Me.pnlMain.Name = "pnlMain"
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
        'chbNotAgain
        '
        Me.chbNotAgain.AccessibleDescription = Nothing
        Me.chbNotAgain.AccessibleName = Nothing
        resources.ApplyResources(Me.chbNotAgain, "chbNotAgain")
        Me.chbNotAgain.BackgroundImage = Nothing
        Me.chbNotAgain.Font = Nothing
        Me.chbNotAgain.Name = "chbNotAgain"
        '
        'BodyPict
        '
        Me.BodyPict.AccessibleDescription = Nothing
        Me.BodyPict.AccessibleName = Nothing
        resources.ApplyResources(Me.BodyPict, "BodyPict")
        Me.BodyPict.BackgroundImage = Nothing
        Me.BodyPict.Font = Nothing
        Me.BodyPict.ImageLocation = Nothing
        Me.BodyPict.Name = "BodyPict"
        Me.BodyPict.TabStop = False
        '
        'frmServLabels
        '
        Me.AcceptButton = Me.btnOK
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.BackgroundImage = Nothing
        Me.ControlBox = False
        Me.Controls.Add(Me.chbNotAgain)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.lblTitle)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = Nothing
        Me.Name = "frmServLabels"
        Me.ShowInTaskbar = False
        Me.pnlMain.ResumeLayout(False)
        CType(Me.BodyPict, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
