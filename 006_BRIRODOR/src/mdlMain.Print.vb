''' <summary>
''' The shop-return label printing of mdlMain. It calls mdlPrint.PrintLabels, so it is built
''' together with mdlPrint.vb.
''' </summary>
Partial Module mdlMain

    ''' <param name="parcelNrs">parcel numbers to duplicate and print</param>
    ''' <returns>success</returns>
    Public Function PrintSRSLabel(parcelNrs As List(Of String)) As Boolean
        Dim parcelNrDuplsPlaceholder As List(Of String)
        If duplicateParcel(parcelNrs, True, parcelNrDuplsPlaceholder) Then
            Dim MyPDatas As ParcelData() = Nothing
            Return PrintLabels(MyPDatas, Nothing, parcelNrDuplsPlaceholder, Nothing, False, Nothing, True)
        End If
        Return False
    End Function

    Public Function PrintSRSLabel(pData As List(Of ParcelData)) As Boolean
        Dim parcelNrDuplsPlaceholder As List(Of String)
        If duplicateParcelDataForShopReturn(pData, parcelNrDuplsPlaceholder) Then
            Dim MyPDatas As ParcelData() = Nothing
            Return PrintLabels(MyPDatas, Nothing, parcelNrDuplsPlaceholder, Nothing, False, Nothing, True)
        End If
        Return False
    End Function

End Module
