<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInsertCOD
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

    Friend WithEvents lblCod As System.Windows.Forms.Label
    Friend WithEvents lblParcelNum As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents txtCod As System.Windows.Forms.TextBox
    Friend WithEvents lblClientRef As System.Windows.Forms.Label
    Friend WithEvents txtClientRef As System.Windows.Forms.TextBox
    Friend WithEvents txtParcelNr As System.Windows.Forms.TextBox
    Friend WithEvents lblCurr As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInsertCOD))
        Me.lblClientRef = New System.Windows.Forms.Label()
        Me.txtClientRef = New System.Windows.Forms.TextBox()
        Me.lblCod = New System.Windows.Forms.Label()
        Me.txtCod = New System.Windows.Forms.TextBox()
        Me.lblParcelNum = New System.Windows.Forms.Label()
        Me.txtParcelNr = New System.Windows.Forms.TextBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblCurr = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblClientRef
        '
        resources.ApplyResources(Me.lblClientRef, "lblClientRef")
        Me.lblClientRef.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblClientRef.Name = "lblClientRef"
        '
        'txtClientRef
        '
        Me.txtClientRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.txtClientRef, "txtClientRef")
        Me.txtClientRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClientRef.Name = "txtClientRef"
        Me.txtClientRef.ReadOnly = True
        Me.txtClientRef.TabStop = False
        '
        'lblCod
        '
        resources.ApplyResources(Me.lblCod, "lblCod")
        Me.lblCod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCod.Name = "lblCod"
        '
        'txtCod
        '
        Me.txtCod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.txtCod, "txtCod")
        Me.txtCod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCod.Name = "txtCod"
        '
        'lblParcelNum
        '
        resources.ApplyResources(Me.lblParcelNum, "lblParcelNum")
        Me.lblParcelNum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblParcelNum.Name = "lblParcelNum"
        '
        'txtParcelNr
        '
        Me.txtParcelNr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.txtParcelNr, "txtParcelNr")
        Me.txtParcelNr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParcelNr.Name = "txtParcelNr"
        Me.txtParcelNr.ReadOnly = True
        Me.txtParcelNr.TabStop = False
        '
        'btnOk
        '
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.Name = "btnOk"
        '
        'lblCurr
        '
        resources.ApplyResources(Me.lblCurr, "lblCurr")
        Me.lblCurr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCurr.Name = "lblCurr"
        '
        'frmInsertCOD
        '
        Me.AcceptButton = Me.btnOk
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.lblCurr)
        Me.Controls.Add(Me.txtParcelNr)
        Me.Controls.Add(Me.txtClientRef)
        Me.Controls.Add(Me.txtCod)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblParcelNum)
        Me.Controls.Add(Me.lblClientRef)
        Me.Controls.Add(Me.lblCod)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmInsertCOD"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
