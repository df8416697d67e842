''' <summary>
''' The records that the forms, the import and the printing pass around: one parcel with its
''' sender and consignee. Public, so that the C# library can name them (CODUtil.modifyCOD).
''' </summary>
Public Module mdlDataStructures

    ''' <summary>
    ''' An address of the address book or of a parcel. Country is "CC-Name" (e.g. "HU-Hungary").
    ''' </summary>
    Public Structure ClientData
        Public CID As String
        Public MatchCode As String
        Public Name As String
        Public Zip As String
        Public City As String
        Public Address As String
        Public HouseNumber As String
        Public HouseNumberInfo As String
        Public Country As String
        Public IsoCode As String
        Public Contact As String
        Public Phone As String
        Public Email As String
        Public SMS As String
        Public Reference As String
        Public CodRef As String
        Public CodAmount As String
        Public PNRangeID As String
    End Structure

    ''' <summary>
    ''' One parcel (one label). PNum is its 1-based number among PCount parcels of a shipment;
    ''' DontMultiply marks a record that already stands for one parcel of a multi-parcel shipment.
    ''' Imported is a date text in Date_Format.
    ''' </summary>
    Public Structure ParcelData
        Public ParcelNr As String
        Public ClientNr As String
        Public Content As String
        Public Weight As String
        Public Cod As String
        Public Curr As String
        Public Imported As String
        Public SenderIdentityCardNumber As String
        Public PNum As Integer
        Public PCount As Integer
        Public DontMultiply As Boolean
        Public from_addr As ClientData
        Public to_addr As ClientData
        ''' <summary>
        ''' The services of an imported parcel as the import gives them, e.g. "FDS(a@b.hu)SM2(+3630...)".
        ''' </summary>
        Public Services As String
    End Structure

End Module
