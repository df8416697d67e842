Imports System.Text
''' <summary>
''' Settings for one import source, grouped by purpose. Sender, Consignee and Parcel map each output
''' field to a FieldData.
''' </summary>
Public Class PclImportData
    Public General As General_Type
    Public AutoImport As AutoImport_Type
    Public Ftp As Ftp_Type
    Public AfterImport As AfterImport_Type
    Public Sender As AddressData_Type
    Public Consignee As AddressData_Type
    Public Parcel As Parcel_Type

    ''' <summary>
    ''' SplitChar is passed to Char.Parse when a text file is read, so it must hold exactly one
    ''' character.
    ''' </summary>
    Public Class General_Type
        Public [Type] As String
        Public Fpath As String
        Public Username As String
        Public Password As String
        Public Table As String
        Public CodePage As Encoding
        Public SplitChar As String
        ''' <summary>
        ''' When set, the first line counts as data and columns are named by index: "0", "1", "2"
        ''' and so on.
        ''' </summary>
        Public NoHeader As Boolean
        Public ClientNr As String
        ''' <summary>
        ''' When a record is expanded into one row per parcel, Cod and CodRef are cleared on every
        ''' parcel after the first.
        ''' </summary>
        Public CodToFirstParcel As Boolean
    End Class
    Public Class AutoImport_Type
        Public Enabled As Boolean
        Public Folder As String
        Public Pattern As String
    End Class
    Public Class Ftp_Type
        Public Host As String
        Public Username As String
        Public Password As String
        Public RemoteDir As String
        Public SaveDir As String
    End Class
    Public Class AfterImport_Type
        Public Print As Boolean
        Public Delete As Boolean
        Public Move As Boolean
        Public FoldersByDate As Boolean
        Public SaveFolder As String
    End Class
    Public Class AddressData_Type
        Public MatchCode As FieldData
        Public Name As FieldData
        Public Address As FieldData
        Public HouseNumber As FieldData
        Public HouseNumberinfo As FieldData
        Public City As FieldData
        Public Zip As FieldData
        Public Country As FieldData
        Public Contact As FieldData
        Public Phone As FieldData
        Public Email As FieldData
        Public SMS As FieldData
    End Class
    Public Class Parcel_Type
        Public Count As FieldData
        Public Content As FieldData
        Public Imported As FieldData
        Public Weight As FieldData
        Public Cod As FieldData
        Public CodRef As FieldData
        Public ClientRef As FieldData
        Public Services As FieldData
        Public ClientNr As FieldData
        Public SenderIdentityCardNumber As FieldData
    End Class
    Public Class FieldData
        Public Link As String
        Public DefText As String

        Public Sub New(link As String, defText As String)
            Me.Link = link
            Me.DefText = defText
        End Sub
    End Class
End Class
