' Turns an import source into parcel or address records by the field mappings of a PclImportData.
' GetData reads the rows, either from a delimited text file through recordContainsData,
' convertCSV2DataTable and removeSpecChars, or from a database table over ODBC. GetPDatas or
' GetCDatas then fill one record per row, taking each field from its mapped column or its fixed
' text through fieldValue.
Imports System.Data
Imports System.Data.OleDb
Imports BRIRODOR.DataTypes
Imports BRIRODOR.Utility
Imports BRIRODOR.NotificationUtils

Public Class LoadData
    Private importSettings As PclImportData
    Private fName As String
    Private headerLine() As String
    Public Sub New(fName As String, importSettings As PclImportData)
        Me.fName = fName
        Me.importSettings = importSettings
    End Sub

    ''' <summary>
    ''' The source rows: the records of a delimited text file (blank lines left out), or every row
    ''' of the table of an ODBC database (General.Type DB).
    ''' </summary>
    Public Function GetData() As DataTable
        If importSettings.General.Type = "DB" Then
            Dim dt As New DataTable("data")
            ' Every row of the settings' table is read into one in-memory DataTable.
            Using con As New Odbc.OdbcConnection(GetConString()), da As New Odbc.OdbcDataAdapter("SELECT * FROM " & importSettings.General.Table, con)
                da.Fill(dt)
            End Using
            Return dt
        End If
        ' An empty file gives Nothing, and GetPDatas then throws on it; AutoImportOne.Run turns
        ' that into an import error.
        Return convertCSV2DataTable(IO.File.ReadAllLines(fName, importSettings.General.CodePage).Where(AddressOf recordContainsData).ToArray)
    End Function

    ''' <summary>
    ''' An ODBC connection string in Fpath (e.g. "Driver={MariaDB Unicode};Server=...;Database=...")
    ''' is used with the user name and password; a database file gets the Access driver's.
    ''' </summary>
    Friend Function GetConString() As String
        With importSettings.General
            ' An Fpath without "=" is taken as a database file path.
            If Not .Fpath.Contains("=") Then Return getConStringForMdb()
            Return .Fpath & If(.Username = "", "", ";UID=" & .Username & ";PWD=" & .Password)
        End With
    End Function

    Private Function fieldValue(r As DataRow, fd As PclImportData.FieldData) As String
        ' Link wins when the source has that column; otherwise, including when Link names a
        ' missing column, the fixed DefText is used.
        If fd.Link <> "" AndAlso r.Table.Columns.Contains(fd.Link) Then Return removeSpecChars(r(fd.Link))
        Return fd.DefText
    End Function

    ''' <summary>
    ''' One parcel record a row: each field from its column (Link) or its fixed text (DefText). The
    ''' client number falls back to General.ClientNr, the import date to now; the count is read by
    ''' ParsePclCountInfo.
    ''' </summary>
    Public Function GetPDatas(data As DataTable) As ParcelData()
        Dim res As New List(Of ParcelData)
        For Each r As DataRow In data.Rows
            Dim p As New ParcelData
            ' The part keys S, C and "" prefix each mapping's field name, giving the keys of
            ' DataChecking.SetField, such as SZip for the sender's zip and Cod for the parcel.
            For Each part In New Dictionary(Of String, Object) From {{"S", importSettings.Sender}, {"C", importSettings.Consignee}, {"", importSettings.Parcel}}
                For Each f In part.Value.GetType.GetFields
                    SetField(p, part.Key & f.Name, fieldValue(r, f.GetValue(part.Value)))
                Next
            Next
            ' Count is parsed here into PNum, PCount and DontMultiply.
            ParsePclCountInfo(fieldValue(r, importSettings.Parcel.Count), p)
            If p.ClientNr = "" Then p.ClientNr = importSettings.General.ClientNr
            Dim d As Date
            ' Imported is read first in Date_Format, then in any form Date.TryParse accepts; an
            ' empty or unreadable value becomes now. Either way it is stored back in Date_Format.
            p.Imported = If(Date.TryParseExact(p.Imported, Date_Format, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) OrElse Date.TryParse(p.Imported, d), d, Now).ToString(Date_Format)
            res.Add(p)
        Next
        Return res.ToArray
    End Function

    ''' <summary>
    ''' One address a row for the client database, mapped by the Consignee part.
    ''' </summary>
    Public Function GetCDatas(data As DataTable) As ClientData()
        Dim res As New List(Of ClientData)
        For Each r As DataRow In data.Rows
            ' Boxed as ValueType so that SetValue changes this one copy, which CType then unboxes.
            Dim c As ValueType = New ClientData
            For Each f In importSettings.Consignee.GetType.GetFields
                ' FieldOf gives Nothing for a mapping that ClientData has no field for, and ?.
                ' then skips it.
                PclImportData.FieldOf(c, f.Name)?.SetValue(c, fieldValue(r, f.GetValue(importSettings.Consignee)))
            Next
            res.Add(CType(c, ClientData))
        Next
        Return res.ToArray
    End Function

    Private Function recordContainsData(data As String) As Boolean
        If String.IsNullOrEmpty(data) Then
            Return False
        Else
            ' Lines holding nothing but quotes, apostrophes, split characters and spaces are
            ' dropped, for example ;"";; with split character ;.
            Return data.Replace(Chr(34), "").Replace(Chr(39), "").Replace(importSettings.General.SplitChar, "").Trim.Length > 0

        End If
    End Function

    ''' <summary>
    ''' Reads a count field: "2/3" gives PNum 2, PCount 3 and DontMultiply; "3" gives 1 of 3; other
    ''' text gives 1 of 1; a "/" form that isn't two Int16 numbers leaves the record as it was. Any
    ''' record still at PNum 0 ends as 1 of 1.
    ''' </summary>
    Public Shared Sub ParsePclCountInfo(value As String, ByRef pclData As ParcelData)
        If Not String.IsNullOrEmpty(value) Then
            If value.Contains("/") Then
                Dim values = value.Split(Char.Parse("/"))
                If values.Length = 2 Then
                    Dim pnum, pcount As Int16
                    If Int16.TryParse(values(0), pnum) And Int16.TryParse(values(1), pcount) Then
                        pclData.PNum = pnum
                        pclData.PCount = pcount
                        pclData.DontMultiply = True
                    End If
                End If

            Else
                pclData.PNum = 1
                Dim t As Int16 = 0
                If Int16.TryParse(value, t) Then
                    pclData.PCount = t
                Else
                    pclData.PCount = 1
                End If
            End If
        End If
        If pclData.PNum = 0 Then
            pclData.PNum = 1
            pclData.PCount = 1
        End If
    End Sub

    Private Function convertCSV2DataTable(ByVal fLines As String()) As DataTable
        If fLines.Length = 0 Then Return Nothing
        Dim splitChar As Char = Char.Parse(importSettings.General.SplitChar)
        Dim startLine As Int32
        Dim datTab As New DataTable("data")
        ' The first line fixes the column count.
        Dim headers = fLines(0).Split(splitChar)

        If importSettings.General.NoHeader Then
            startLine = 0
            For n = 0 To headers.Length - 1
                ' Without a header the columns are named "0", "1", ..., and a Link must use those
                ' names.
                datTab.Columns.Add(n.ToString, System.Type.GetType("System.String"))
            Next
        Else
            startLine = 1
            For n = 0 To headers.Length - 1
                If datTab.Columns.Contains(removeSpecChars(headers(n))) Then
                    ' A repeated header gets its index appended, so a second Name at index 3
                    ' becomes Name_3.
                    headers(n) = removeSpecChars(headers(n)) & "_" & n.ToString
                End If
                datTab.Columns.Add(removeSpecChars(headers(n)), System.Type.GetType("System.String"))
            Next
        End If

        For i = startLine To fLines.Length - 1
            ' Fields beyond the column count are dropped, and a short line leaves its last columns
            ' empty, which removeSpecChars below turns into "".
            datTab.Rows.Add((From row As String In fLines(i).Split(splitChar) Take datTab.Columns.Count).ToArray)
        Next

        For i = 0 To datTab.Rows.Count - 1
            For n = 0 To datTab.Columns.Count - 1
                datTab.Rows(i)(n) = removeSpecChars(datTab.Rows(i)(n))
            Next
        Next

        Return datTab
    End Function

    Private Function removeSpecChars(expression As Object) As String
        If IsNothing(expression) OrElse expression Is DBNull.Value OrElse expression.ToString.Trim.Length = 0 Then Return ""
        Dim str = expression.ToString
        For Each specChar In {Chr(34), Chr(39)}

            ' Strips one surrounding pair of double quotes, then of apostrophes, and halves
            ' doubled ones, so "a ""b""" becomes a "b".
            If str.Length >= 2 AndAlso str.StartsWith(specChar) AndAlso str.EndsWith(specChar) Then
                str = str.Substring(1, str.Length - 2)
            End If

            str = str.Replace(specChar & specChar, specChar)
        Next
        Return str.Trim
    End Function

    Private Function getConStringForMdb() As String
        Dim s = "Driver={Microsoft Access Driver (*.mdb)};" & _
                "Data Source=" & importSettings.General.Fpath & ";"

        If Not importSettings.General.Username = "" Then
            s = s & "User Id=" & importSettings.General.Username & ";" & _
            "Password=" & importSettings.General.Password
        End If

        Return s
    End Function
End Class
