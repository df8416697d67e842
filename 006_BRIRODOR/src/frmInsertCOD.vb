Imports BRIRODOR.CountryRecord
Imports BRIRODOR.InitParameter
Imports BRIRODOR.Services
Imports BRIRODOR.Parameters

Public Class frmInsertCOD
    Private country As String

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf frmInsertCOD_Load
        ' Must follow InitializeComponent, which creates btnOk.
        AddHandler btnOk.Click, AddressOf btnOk_Click
    End Sub

    ''' <summary>
    ''' The parcel whose number is in Tag: its client reference, COD amount and the currency of its
    ''' consignee's country.
    ''' </summary>
    Private Sub frmInsertCOD_Load(sender As Object, e As EventArgs)
        Dim dt As DataTable = dbQuery("SELECT parcelnr, clientref, cod, to_country FROM parcels WHERE parcelnr=?", ParcelNrFormat(CStr(Tag)))
        If IsNothing(dt) OrElse dt.Rows.Count = 0 Then Close() : Exit Sub
        txtParcelNr.Text = NZ(dt.Rows(0)("parcelnr"))
        txtClientRef.Text = NZ(dt.Rows(0)("clientref"))
        txtCod.Text = NZ(dt.Rows(0)("cod"))
        country = NZ(dt.Rows(0)("to_country"))
        lblCurr.Text = getDefaultCurr(country)
    End Sub

    ''' <summary>
    ''' Stores the amount when the country has COD and the amount keeps its rules (rounding, maximum),
    ''' else the box turns red.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs)
        Dim curr As String = Nothing
        Dim err As ScanAndPrint.CheckData.CODErrorType
        Dim ok As Boolean = ScanAndPrint.CheckData.CheckCOD(country, txtCod.Text, curr, err)
        SetErrColor(txtCod, Not ok)
        If Not ok Then Exit Sub
        dbExec("UPDATE parcels SET cod=?, curr=? WHERE parcelnr=?", MyCDbl_ForSql(txtCod.Text), curr, txtParcelNr.Text)
        DialogResult = DialogResult.OK
    End Sub

#Region "Functions"

    ''' <summary>
    ''' Returns Nothing if the country is unknown or has no COD record.
    ''' </summary>
    Private Function getDefaultCurr(ByVal countryName As String) As String
        Dim cntry As CountryRecord
        If Countries.This.GetRecord(countryName, cntry) Then
            Dim codItem As BRIRODOR.Services.CODItem = BRIRODOR.Services.ServicesUtil.Instance.GetCODRecord(cntry.CtrCode)
            If Not IsNothing(codItem) Then
                Return codItem.Currency
            End If
        End If
        Return Nothing
    End Function

#End Region

End Class
