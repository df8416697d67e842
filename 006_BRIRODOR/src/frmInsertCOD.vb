Imports BRIRODOR.CountryRecord
Imports BRIRODOR.InitParameter
Imports BRIRODOR.Services
Imports BRIRODOR.Parameters

Public Class frmInsertCOD

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf frmInsertCOD_Load
        ' Must follow InitializeComponent, which creates btnOk.
        AddHandler btnOk.Click, AddressOf btnOk_Click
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
