<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerifyCOD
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
    Friend WithEvents lblCodRef As System.Windows.Forms.Label
    Friend WithEvents lblCod As System.Windows.Forms.Label
    Friend WithEvents lblParcelNum As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents txtParcelNum As System.Windows.Forms.TextBox
    Friend WithEvents txtCodRef As System.Windows.Forms.TextBox
    Friend WithEvents txtCod As System.Windows.Forms.TextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents pctInfo As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVerifyCOD))
        Me.lblCodRef = New System.Windows.Forms.Label()
        Me.txtCodRef = New System.Windows.Forms.TextBox()
        Me.lblCod = New System.Windows.Forms.Label()
        Me.txtCod = New System.Windows.Forms.TextBox()
        Me.lblParcelNum = New System.Windows.Forms.Label()
        Me.txtParcelNum = New System.Windows.Forms.TextBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.lblCodAgain = New System.Windows.Forms.Label()
        Me.txtCodAgain = New System.Windows.Forms.TextBox()
        Me.pctInfo = New System.Windows.Forms.PictureBox()
        CType(Me.pctInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCodRef
        '
        Me.lblCodRef.AccessibleDescription = Nothing
        Me.lblCodRef.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCodRef, "lblCodRef")
        Me.lblCodRef.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCodRef.Name = "lblCodRef"
        '
        'txtCodRef
        '
        Me.txtCodRef.AccessibleDescription = Nothing
        Me.txtCodRef.AccessibleName = Nothing
        resources.ApplyResources(Me.txtCodRef, "txtCodRef")
        Me.txtCodRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtCodRef.BackgroundImage = Nothing
        Me.txtCodRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodRef.Name = "txtCodRef"
        '
        'lblCod
        '
        Me.lblCod.AccessibleDescription = Nothing
        Me.lblCod.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCod, "lblCod")
        Me.lblCod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCod.Name = "lblCod"
        '
        'txtCod
        '
        Me.txtCod.AccessibleDescription = Nothing
        Me.txtCod.AccessibleName = Nothing
        resources.ApplyResources(Me.txtCod, "txtCod")
        Me.txtCod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtCod.BackgroundImage = Nothing
        Me.txtCod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCod.Name = "txtCod"
        Me.txtCod.ReadOnly = True
        '
        'lblParcelNum
        '
        Me.lblParcelNum.AccessibleDescription = Nothing
        Me.lblParcelNum.AccessibleName = Nothing
        resources.ApplyResources(Me.lblParcelNum, "lblParcelNum")
        Me.lblParcelNum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblParcelNum.Name = "lblParcelNum"
        '
        'txtParcelNum
        '
        Me.txtParcelNum.AccessibleDescription = Nothing
        Me.txtParcelNum.AccessibleName = Nothing
        resources.ApplyResources(Me.txtParcelNum, "txtParcelNum")
        Me.txtParcelNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtParcelNum.BackgroundImage = Nothing
        Me.txtParcelNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParcelNum.Name = "txtParcelNum"
        '
        'btnOk
        '
        Me.btnOk.AccessibleDescription = Nothing
        Me.btnOk.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.BackgroundImage = Nothing
        Me.btnOk.Name = "btnOk"
        '
        'lblNotes
        '
        Me.lblNotes.AccessibleDescription = Nothing
        Me.lblNotes.AccessibleName = Nothing
        resources.ApplyResources(Me.lblNotes, "lblNotes")
        Me.lblNotes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblNotes.Name = "lblNotes"
        '
        'lblCodAgain
        '
        Me.lblCodAgain.AccessibleDescription = Nothing
        Me.lblCodAgain.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCodAgain, "lblCodAgain")
        Me.lblCodAgain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCodAgain.Name = "lblCodAgain"
        '
        'txtCodAgain
        '
        Me.txtCodAgain.AccessibleDescription = Nothing
        Me.txtCodAgain.AccessibleName = Nothing
        resources.ApplyResources(Me.txtCodAgain, "txtCodAgain")
        Me.txtCodAgain.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtCodAgain.BackgroundImage = Nothing
        Me.txtCodAgain.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodAgain.Name = "txtCodAgain"
        '
        'pctInfo
        '
        Me.pctInfo.AccessibleDescription = Nothing
        Me.pctInfo.AccessibleName = Nothing
        resources.ApplyResources(Me.pctInfo, "pctInfo")
        Me.pctInfo.BackgroundImage = Nothing
        Me.pctInfo.Font = Nothing
        Me.pctInfo.ImageLocation = Nothing
        Me.pctInfo.Name = "pctInfo"
        Me.pctInfo.TabStop = False
        '
        'frmVerifyCOD
        '
        Me.AcceptButton = Me.btnOk
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.BackgroundImage = Nothing
        Me.ControlBox = False
        Me.Controls.Add(Me.txtCodAgain)
        Me.Controls.Add(Me.pctInfo)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblParcelNum)
        Me.Controls.Add(Me.txtParcelNum)
        Me.Controls.Add(Me.lblCodRef)
        Me.Controls.Add(Me.txtCodRef)
        Me.Controls.Add(Me.lblCod)
        Me.Controls.Add(Me.txtCod)
        Me.Controls.Add(Me.lblCodAgain)
        Me.Font = Nothing
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmVerifyCOD"
        Me.ShowInTaskbar = False
        CType(Me.pctInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCodAgain As System.Windows.Forms.Label
    Friend WithEvents txtCodAgain As System.Windows.Forms.TextBox
End Class
