Public Class FrmDisableBck
    Private Sub FrmDisableBck_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Using frm = New frmNoDataSent
            frm.Tag = Me.Tag
            ' ShowDialog blocks Shown until the notice closes; its result becomes this backdrop's
            ' result.
            Me.DialogResult = frm.ShowDialog(Me)
        End Using
        Close()
    End Sub
End Class
