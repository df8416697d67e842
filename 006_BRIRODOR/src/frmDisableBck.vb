Public Class FrmDisableBck
    Private Sub FrmDisableBck_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using frm = New frmNoDataSent
            frm.Tag = Me.Tag
            ' ShowDialog blocks Load until the notice closes; its result becomes this backdrop's
            ' result.
            Me.DialogResult = frm.ShowDialog(Me.Parent)
        End Using
        Close()
    End Sub
End Class
