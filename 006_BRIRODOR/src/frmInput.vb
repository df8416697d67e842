''' <summary>
''' A blank form whose constructor only builds controls and whose Load handler does nothing.
''' </summary>
Public Class frmInput

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

End Class
