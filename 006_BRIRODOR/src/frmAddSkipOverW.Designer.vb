<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddSkipOverW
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
    Friend WithEvents lblQ As System.Windows.Forms.Label
    Friend WithEvents chbAgain As System.Windows.Forms.CheckBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnSkip As System.Windows.Forms.Button
    Friend WithEvents btnOverwrite As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddSkipOverW))
        Me.lblQ = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.chbAgain = New System.Windows.Forms.CheckBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnSkip = New System.Windows.Forms.Button()
        Me.btnOverwrite = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblQ
        '
        Me.lblQ.AccessibleDescription = Nothing
        Me.lblQ.AccessibleName = Nothing
        resources.ApplyResources(Me.lblQ, "lblQ")
        Me.lblQ.Name = "lblQ"
        '
        'lblInfo
        '
        Me.lblInfo.AccessibleDescription = Nothing
        Me.lblInfo.AccessibleName = Nothing
        resources.ApplyResources(Me.lblInfo, "lblInfo")
        Me.lblInfo.Font = Nothing
        Me.lblInfo.Name = "lblInfo"
        '
        'chbAgain
        '
        Me.chbAgain.AccessibleDescription = Nothing
        Me.chbAgain.AccessibleName = Nothing
        resources.ApplyResources(Me.chbAgain, "chbAgain")
        Me.chbAgain.BackgroundImage = Nothing
        Me.chbAgain.Font = Nothing
        Me.chbAgain.Name = "chbAgain"
        '
        'btnAdd
        '
        Me.btnAdd.AccessibleDescription = Nothing
        Me.btnAdd.AccessibleName = Nothing
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.BackgroundImage = Nothing
        Me.btnAdd.Font = Nothing
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Tag = "0"
        '
        'btnSkip
        '
        Me.btnSkip.AccessibleDescription = Nothing
        Me.btnSkip.AccessibleName = Nothing
        resources.ApplyResources(Me.btnSkip, "btnSkip")
        Me.btnSkip.BackgroundImage = Nothing
        Me.btnSkip.Font = Nothing
        Me.btnSkip.Name = "btnSkip"
        Me.btnSkip.Tag = "1"
        '
        'btnOverwrite
        '
        Me.btnOverwrite.AccessibleDescription = Nothing
        Me.btnOverwrite.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOverwrite, "btnOverwrite")
        Me.btnOverwrite.BackgroundImage = Nothing
        Me.btnOverwrite.Font = Nothing
        Me.btnOverwrite.Name = "btnOverwrite"
        Me.btnOverwrite.Tag = "2"
        '
        'frmAddSkipOverW
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.BackgroundImage = Nothing
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOverwrite)
        Me.Controls.Add(Me.btnSkip)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.chbAgain)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblQ)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = Nothing
        Me.Name = "frmAddSkipOverW"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
