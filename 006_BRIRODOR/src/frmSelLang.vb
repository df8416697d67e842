Public Class frmSelLang
    Friend LangData() As String

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf selectLanguage_Load
        ' btnOK has no DialogResult of its own; Enter also fires it through AcceptButton.
        AddHandler btnOK.Click, AddressOf okBtn_Click
    End Sub

    Private Sub cancelBtn_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
