<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIntro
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlFrontLine As System.Windows.Forms.Panel
    Friend WithEvents pnlBackLine As System.Windows.Forms.Panel
    Friend WithEvents pctBigImage As System.Windows.Forms.PictureBox
    Friend WithEvents pctToolTip As System.Windows.Forms.PictureBox


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIntro))
        Me.pnlFrontLine = New System.Windows.Forms.Panel()
        Me.pnlBackLine = New System.Windows.Forms.Panel()
        Me.pctBigImage = New System.Windows.Forms.PictureBox()
        Me.pctToolTip = New System.Windows.Forms.PictureBox()
        CType(Me.pctBigImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctToolTip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlFrontLine
        '
        Me.pnlFrontLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.pnlFrontLine, "pnlFrontLine")
        Me.pnlFrontLine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pnlFrontLine.Name = "pnlFrontLine"
        '
        'pnlBackLine
        '
        Me.pnlBackLine.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.pnlBackLine, "pnlBackLine")
        Me.pnlBackLine.ForeColor = System.Drawing.Color.White
        Me.pnlBackLine.Name = "pnlBackLine"
        '
        'pctBigImage
        '
        resources.ApplyResources(Me.pctBigImage, "pctBigImage")
        Me.pctBigImage.Name = "pctBigImage"
        Me.pctBigImage.TabStop = False
        '
        'pctToolTip
        '
        resources.ApplyResources(Me.pctToolTip, "pctToolTip")
        Me.pctToolTip.Name = "pctToolTip"
        Me.pctToolTip.TabStop = False
        '
        'frmIntro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.pctToolTip)
        Me.Controls.Add(Me.pctBigImage)
        Me.Controls.Add(Me.pnlFrontLine)
        Me.Controls.Add(Me.pnlBackLine)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmIntro"
        Me.ShowInTaskbar = False
        CType(Me.pctBigImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctToolTip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
