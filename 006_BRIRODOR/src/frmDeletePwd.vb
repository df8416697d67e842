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
    End Sub

End Class
