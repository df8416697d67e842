Public Class frmSelectDB
    Dim DBName() As String

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf frmSelectDB_Load
        ' okBtn returns DialogResult.OK by itself; this handler runs before the dialog closes.
        AddHandler okBtn.Click, AddressOf okBtn_Click
    End Sub

    Private Sub cancelBtn_Click(sender As Object, e As EventArgs) Handles cancelBtn.Click
        Me.Close()
    End Sub

End Class
