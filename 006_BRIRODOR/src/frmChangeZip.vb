Public Class frmChangeZip

    Private IsoCode As String

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Closing, AddressOf frmChangeZip_Closing
        AddHandler btnOK.Click, AddressOf btnOK_Click
    End Sub

    Private Sub frmZip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing Tag closes the dialog before any field is filled.
        If IsNothing(Me.Tag) Then
            Me.Close()
            Return
        End If
        ' Tag carries address, city, zip and ISO code at indexes 0 to 3.
        Me.lblAddress.Text = Me.Tag(0)
        Me.lblCity.Text = Me.Tag(1)
        Me.txtZip.Text = Me.Tag(2)
        Me.IsoCode = Me.Tag(3)
        Me.Tag = Nothing
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' OK closes the dialog through frmChangeZip_Closing, which keeps it open while the zip code
    ''' does not fit the country and otherwise leaves the formatted code in Tag.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub frmChangeZip_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs)
        If DialogResult <> DialogResult.OK Then Exit Sub
        e.Cancel = Not CheckZipLength(IsoCode, txtZip.Text)
        SetErrColor(txtZip, e.Cancel)
        If Not e.Cancel Then Tag = FormatZipCode(IsoCode, Trim(txtZip.Text))
    End Sub
End Class
