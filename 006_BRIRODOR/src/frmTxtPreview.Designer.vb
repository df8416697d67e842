<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTxtPreview
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not IsNothing(components) Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtPreview As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTxtPreview))
        Me.txtPreview = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtPreview
        '
        resources.ApplyResources(Me.txtPreview, "txtPreview")
        Me.txtPreview.BackColor = System.Drawing.Color.White
        Me.txtPreview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtPreview.Name = "txtPreview"
        '
        'frmTxtPreview
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.txtPreview)
        Me.Name = "frmTxtPreview"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
