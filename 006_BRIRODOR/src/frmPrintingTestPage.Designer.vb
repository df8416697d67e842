<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintingTestPage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintingTestPage))
        Me.btnAgain = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlIntro = New System.Windows.Forms.Panel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.pnlPrint = New System.Windows.Forms.Panel()
        Me.lblCoord = New System.Windows.Forms.Label()
        Me.lblPrintInfo = New System.Windows.Forms.Label()
        Me.pctLeft = New System.Windows.Forms.PictureBox()
        Me.pctRight = New System.Windows.Forms.PictureBox()
        Me.pctDown = New System.Windows.Forms.PictureBox()
        Me.pctUp = New System.Windows.Forms.PictureBox()
        Me.pctPreview = New System.Windows.Forms.PictureBox()
        Me.pnlIntro.SuspendLayout()
        Me.pnlPrint.SuspendLayout()
        CType(Me.pctLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAgain
        '
        Me.btnAgain.AccessibleDescription = Nothing
        Me.btnAgain.AccessibleName = Nothing
        resources.ApplyResources(Me.btnAgain, "btnAgain")
        Me.btnAgain.BackgroundImage = Nothing
        Me.btnAgain.Name = "btnAgain"
        '
        'btnNext
        '
        Me.btnNext.AccessibleDescription = Nothing
        Me.btnNext.AccessibleName = Nothing
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.BackgroundImage = Nothing
        Me.btnNext.Name = "btnNext"
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = Nothing
        Me.btnCancel.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackgroundImage = Nothing
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'pnlIntro
        '
        Me.pnlIntro.AccessibleDescription = Nothing
        Me.pnlIntro.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlIntro, "pnlIntro")
        Me.pnlIntro.BackgroundImage = Nothing
        Me.pnlIntro.Controls.Add(Me.lblInfo)
        Me.pnlIntro.Font = Nothing
        Me.pnlIntro.Name = "pnlIntro"
        '
        'lblInfo
        '
        Me.lblInfo.AccessibleDescription = Nothing
        Me.lblInfo.AccessibleName = Nothing
        resources.ApplyResources(Me.lblInfo, "lblInfo")
        Me.lblInfo.Font = Nothing
        Me.lblInfo.Name = "lblInfo"
        '
        'pnlPrint
        '
        Me.pnlPrint.AccessibleDescription = Nothing
        Me.pnlPrint.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlPrint, "pnlPrint")
        Me.pnlPrint.BackgroundImage = Nothing
        Me.pnlPrint.Controls.Add(Me.lblCoord)
        Me.pnlPrint.Controls.Add(Me.pctLeft)
        Me.pnlPrint.Controls.Add(Me.pctRight)
        Me.pnlPrint.Controls.Add(Me.pctDown)
        Me.pnlPrint.Controls.Add(Me.pctUp)
        Me.pnlPrint.Controls.Add(Me.pctPreview)
        Me.pnlPrint.Controls.Add(Me.lblPrintInfo)
        Me.pnlPrint.Font = Nothing
        Me.pnlPrint.Name = "pnlPrint"
        '
        'lblCoord
        '
        Me.lblCoord.AccessibleDescription = Nothing
        Me.lblCoord.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCoord, "lblCoord")
        Me.lblCoord.Font = Nothing
        Me.lblCoord.Name = "lblCoord"
        '
        'lblPrintInfo
        '
        Me.lblPrintInfo.AccessibleDescription = Nothing
        Me.lblPrintInfo.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPrintInfo, "lblPrintInfo")
        Me.lblPrintInfo.Font = Nothing
        Me.lblPrintInfo.Name = "lblPrintInfo"
        '
        'pctLeft
        '
        Me.pctLeft.AccessibleDescription = Nothing
        Me.pctLeft.AccessibleName = Nothing
        resources.ApplyResources(Me.pctLeft, "pctLeft")
        Me.pctLeft.BackgroundImage = Nothing
        Me.pctLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.pctLeft.Font = Nothing
        Me.pctLeft.ImageLocation = Nothing
        Me.pctLeft.Name = "pctLeft"
        Me.pctLeft.TabStop = False
        Me.pctLeft.Tag = "0"
        '
        'pctRight
        '
        Me.pctRight.AccessibleDescription = Nothing
        Me.pctRight.AccessibleName = Nothing
        resources.ApplyResources(Me.pctRight, "pctRight")
        Me.pctRight.BackgroundImage = Nothing
        Me.pctRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.pctRight.Font = Nothing
        Me.pctRight.ImageLocation = Nothing
        Me.pctRight.Name = "pctRight"
        Me.pctRight.TabStop = False
        Me.pctRight.Tag = "0"
        '
        'pctDown
        '
        Me.pctDown.AccessibleDescription = Nothing
        Me.pctDown.AccessibleName = Nothing
        resources.ApplyResources(Me.pctDown, "pctDown")
        Me.pctDown.BackgroundImage = Nothing
        Me.pctDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.pctDown.Font = Nothing
        Me.pctDown.ImageLocation = Nothing
        Me.pctDown.Name = "pctDown"
        Me.pctDown.TabStop = False
        Me.pctDown.Tag = "0"
        '
        'pctUp
        '
        Me.pctUp.AccessibleDescription = Nothing
        Me.pctUp.AccessibleName = Nothing
        resources.ApplyResources(Me.pctUp, "pctUp")
        Me.pctUp.BackgroundImage = Nothing
        Me.pctUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.pctUp.Font = Nothing
        Me.pctUp.ImageLocation = Nothing
        Me.pctUp.Name = "pctUp"
        Me.pctUp.TabStop = False
        Me.pctUp.Tag = "0"
        '
        'pctPreview
        '
        Me.pctPreview.AccessibleDescription = Nothing
        Me.pctPreview.AccessibleName = Nothing
        resources.ApplyResources(Me.pctPreview, "pctPreview")
        Me.pctPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pctPreview.BackgroundImage = Nothing
        Me.pctPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pctPreview.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.pctPreview.Font = Nothing
        Me.pctPreview.ImageLocation = Nothing
        Me.pctPreview.Name = "pctPreview"
        Me.pctPreview.TabStop = False
        '
        'frmPrintingTestPage
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.pnlPrint)
        Me.Controls.Add(Me.pnlIntro)
        Me.Controls.Add(Me.btnAgain)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCancel)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPrintingTestPage"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.pnlIntro.ResumeLayout(False)
        Me.pnlPrint.ResumeLayout(False)
        CType(Me.pctLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAgain As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlIntro As System.Windows.Forms.Panel
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents pnlPrint As System.Windows.Forms.Panel
    Friend WithEvents lblPrintInfo As System.Windows.Forms.Label
    Friend WithEvents pctPreview As System.Windows.Forms.PictureBox
    Friend WithEvents pctUp As System.Windows.Forms.PictureBox
    Friend WithEvents pctLeft As System.Windows.Forms.PictureBox
    Friend WithEvents pctRight As System.Windows.Forms.PictureBox
    Friend WithEvents pctDown As System.Windows.Forms.PictureBox
    Friend WithEvents lblCoord As System.Windows.Forms.Label
End Class
