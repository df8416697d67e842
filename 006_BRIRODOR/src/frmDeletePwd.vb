Public Class frmDeletePwd
    Public Sub New()
        InitializeComponent()
        ' okBtn has no Handles clause, so its handler is attached here; also adding Handles
        ' okBtn.Click would run it twice.
        AddHandler okBtn.Click, AddressOf okBtn_Click
    End Sub

    ''' <summary>
    ''' lezárás
    ''' </summary>
    Private Sub cancelBtn_Click(sender As System.Object, e As System.EventArgs) Handles cancelBtn.Click
        ' The button's Cancel DialogResult already ends a modal display; Close also covers the
        ' form when it is shown modelessly.
        Close()
    End Sub

    Private Sub frmDeletePwd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Without a password there is no old one to give.
        oldPwd.Enabled = DeletionPwd() <> ""
    End Sub

    ''' <summary>
    ''' Sets the new password after the old one; an empty new password removes it.
    ''' </summary>
    Private Sub okBtn_Click(sender As Object, e As EventArgs)
        If oldPwd.Text <> DeletionPwd() Then
            MessageBox.Show(GetMsg("WrongPassword"), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            oldPwd.SelectAll()
            Exit Sub
        End If
        If newPwd.Text <> newPwdAgain.Text Then
            MessageBox.Show(GetMsg("PasswordsDiffer"), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            newPwdAgain.SelectAll()
            Exit Sub
        End If
        If dbExec("DELETE FROM settings WHERE name='delpwd'") = -1 Then Exit Sub
        If newPwd.Text <> "" AndAlso dbExec("INSERT INTO settings (name, value) VALUES ('delpwd', ?)", newPwd.Text) <> 1 Then Exit Sub
        DialogResult = DialogResult.OK
    End Sub

End Class
