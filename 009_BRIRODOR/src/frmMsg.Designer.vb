Partial Class frmMsg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMsg))
        Me.chbDontRunAgain = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.rtxtMsg = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'chbDontRunAgain
        '
        resources.ApplyResources(Me.chbDontRunAgain, "chbDontRunAgain")
        Me.chbDontRunAgain.Name = "chbDontRunAgain"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'rtxtMsg
        '
        Me.rtxtMsg.AutoWordSelection = True
        resources.ApplyResources(Me.rtxtMsg, "rtxtMsg")
        Me.rtxtMsg.Name = "rtxtMsg"
        Me.rtxtMsg.ReadOnly = True
        '
        'frmMsg
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.rtxtMsg)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chbDontRunAgain)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmMsg"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents chbDontRunAgain As System.Windows.Forms.CheckBox
    Friend WithEvents rtxtMsg As System.Windows.Forms.RichTextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
