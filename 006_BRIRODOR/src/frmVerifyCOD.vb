Partial Class frmVerifyCOD

    Private OrigPNr As String

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' These handlers are attached after InitializeComponent, because that call is what creates
        ' btnOk.
        AddHandler Me.Load, AddressOf frmVerifyCOD_Load
        AddHandler btnOk.Click, AddressOf btnOk_Click
    End Sub

End Class
