Imports BRIRODOR.Utility
Imports BRIRODOR.DataTypes
Imports BRIRODOR.Connect.RuntimeConfiguration
Imports BRIRODOR.Connect.RuntimeConfiguration.Enums


Partial Module DataChecking

    Private _clientNrs As Dictionary(Of Int32, Boolean)
    Private errorText_OtherError As String
    Private errorText_Missing As String

    Private Enum errType
        Missing

        Other

    End Enum


    ''' <summary>
    ''' Clears the cached table of client numbers.
    ''' </summary>
    Friend Sub RefreshCheckClientNrDB()
        _clientNrs = Nothing
    End Sub

    ''' <summary>
    ''' Only numbers are accepted, and they are compared as Int32, so "007" matches 7.
    ''' </summary>
    Friend Function CheckClientNr(clientNr As String) As Boolean
        Dim cNr As Int32
        If Int32.TryParse(clientNr, cNr) Then
            Return clientNrs.ContainsKey(cNr)
        Else
            Return False
        End If

    End Function

    Private Function formatErrMsg(eType As errType, row As Integer, toName As String, clientRef As String, errMsg As String) As String


        ' The format texts take {0} row, {1} name, {2} client reference or "-" when it is empty,
        ' and {3} the message.
        Select Case eType
            Case errType.Other
                Return String.Format(errorText_OtherError, row, toName, IIf(String.IsNullOrEmpty(clientRef), "-", clientRef), errMsg)
            Case errType.Missing
                Return String.Format(errorText_Missing, row, toName, IIf(String.IsNullOrEmpty(clientRef), "-", clientRef), errMsg)
        End Select
    End Function

End Module
