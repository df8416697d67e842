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

    ''' <summary>
    ''' The COD amount and reference of the parcel whose number is in Tag, to be confirmed.
    ''' </summary>
    Private Sub frmVerifyCOD_Load(sender As Object, e As EventArgs)
        OrigPNr = ParcelNrFormat(CStr(Tag))
        Dim dt As DataTable = dbQuery("SELECT cod, codref FROM parcels WHERE parcelnr=?", OrigPNr)
        If IsNothing(dt) OrElse dt.Rows.Count = 0 Then Close() : Exit Sub
        txtParcelNum.Text = OrigPNr
        txtCod.Text = NZ(dt.Rows(0)("cod"))
        txtCodRef.Text = NZ(dt.Rows(0)("codref"))
    End Sub

    ''' <summary>
    ''' Confirmed when the parcel number is the parcel's and the amount typed again is its amount;
    ''' else the wrong box turns red and the dialog stays open.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs)
        Dim pnrOk As Boolean = ParcelNrFormat(txtParcelNum.Text) = OrigPNr
        Dim codOk As Boolean = Val(MyCDbl_ForSql(txtCodAgain.Text)) = Val(MyCDbl_ForSql(txtCod.Text))
        SetErrColor(txtCodAgain, Not codOk)
        SetErrColor(txtParcelNum, Not pnrOk)
        If pnrOk AndAlso codOk Then DialogResult = DialogResult.OK
    End Sub

End Class
