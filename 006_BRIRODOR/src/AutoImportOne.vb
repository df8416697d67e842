' Imports one source file end to end and reports the outcome in a notification. Run passes the
' file through LoadData and CheckPDatas with no owner form, so one faulty record fails the whole
' file. Only a fully checked set reaches SavePDatas, which expands counts (MakeMultiData), groups
' records into shipments, takes parcel numbers and writes each parcel through saveParcel. On
' success AfterImport prints and moves or deletes the file; on failure the file and its error log
' go to an Error subfolder beside it.
Imports System.Data
Imports System.IO
Imports BRIRODOR.Utility
Imports BRIRODOR.NotificationUtils.Notification
Imports BRIRODOR.Connect.RuntimeConfiguration
Imports BRIRODOR.Connect.RuntimeConfiguration.Enums

Public Class AutoImportOne
    ''' <summary>
    ''' Passed to This.Show by the error notifications, where the success notification passes 10.
    ''' </summary>
    Private Const AUTO_HIDE_ERR = 600


    Private importSettings As PclImportData
    Private fName As String

    Public Sub New(fName As String, importSettings As PclImportData)
        Me.fName = fName
        Me.importSettings = importSettings
    End Sub

    ''' <summary>
    ''' Imports the file with its settings (LoadData, CheckPDatas, SavePDatas, AfterImport) and
    ''' tells the user. A file with a faulty record is not imported: it goes to the Error
    ''' subfolder with its error list (name.log), which a click on the notification opens.
    ''' </summary>
    Public Function Run() As Boolean
        Dim errors As New List(Of String)
        Dim checked As ParcelData() = Nothing
        ' Any exception while reading or mapping the source becomes an error line, so it takes the
        ' same path as a faulty record.
        Try
            Dim ld As New LoadData(fName, importSettings)
            checked = CheckPDatas(ld.GetPDatas(ld.GetData()), Nothing, errors)
        Catch ex As Exception
            errors.Add(ex.Message)
        End Try
        ' Saving runs only when loading and checking found no errors. SavePDatas may add errors of
        ' its own, and shipments it wrote before them stay written even though the file then goes
        ' to Error.
        Dim firsts As List(Of String) = If(errors.Count = 0, SavePDatas(checked, errors), Nothing)
        If errors.Count > 0 Then
            Dim errorFolder As String = Path.Combine(Path.GetDirectoryName(fName), "Error")
            ' If the folder can't be made, the run ends without a log and the source stays where
            ' it is.
            If Not checkErrorFolder(errorFolder) Then Return False
            Dim errorFile As String = Path.Combine(errorFolder, Path.GetFileNameWithoutExtension(fName) & ".log")
            File.WriteAllLines(errorFile, errors)
            moveToErrorFolder(Path.GetDirectoryName(fName), errorFolder, fName)
            This.Show("BRIRODOR Connect DataImport", String.Format(GetMsg("ImportFailed"), Path.GetFileName(fName)), Sub(f) showErrorLog(f), errorFile, AUTO_HIDE_ERR)
            Return False
        End If
        AfterImport(firsts, Nothing)
        This.Show("BRIRODOR Connect DataImport", String.Format(GetMsg("ImportDone"), firsts.Count) & " " & Path.GetFileName(fName), 10)
        Return True
    End Function

    ''' <summary>
    ''' Saves checked parcels: a record of PCount parcels becomes one shipment (and so do records
    ''' numbered 1/n, 2/n ... one after the other), its parcels rows taking numbers of the client's
    ''' ranges (GetParcelNrs), with the routing and services that checking gives. Returns the first
    ''' parcel numbers of the shipments; a shipment that gets no numbers goes to errors.
    ''' </summary>
    Friend Function SavePDatas(PDatas() As ParcelData, errors As List(Of String)) As List(Of String)
        Dim firsts As New List(Of String)
        If PDatas.Length = 0 Then Return firsts
        ' MakeMultiData replaces PDatas by reference, so the loop below sees one record per
        ' parcel.
        MakeMultiData(PDatas)
        Dim start As Integer = 0
        For i = 1 To PDatas.Length
            ' The loop runs to Length so that the last shipment is closed too. A record joins the
            ' current shipment when its PNum is the previous one's plus one and its PCount is
            ' equal. Example: counts 3 and 1 expand to PNum 1, 2, 3 and 1; i = 1 and 2 continue, i
            ' = 3 closes records 0..2 (3 parcels), and i = 4 closes record 3 (1 parcel).
            If i < PDatas.Length AndAlso PDatas(i).PNum = PDatas(i - 1).PNum + 1 AndAlso PDatas(i).PCount = PDatas(i - 1).PCount Then Continue For
            Dim p As ParcelData = PDatas(start)
            ' Only the shipment's first record is checked here, and its routing and services go to
            ' every parcel of the shipment.
            Dim chk As CheckResult = CheckPData(p)
            Dim echo As Boolean = Not IsNothing(chk.Services) AndAlso chk.Services.Any(Function(sv) sv.SID = 2 OrElse sv.SID = 3)
            ' Mid takes the first two characters of each country, which is the code of the
            ' "CC-Name" form that CheckPData writes.
            Dim nrs As String() = GetParcelNrs(p.ClientNr, Mid(p.from_addr.Country, 1, 2), Mid(p.to_addr.Country, 1, 2), Val(MyCDbl_ForSql(p.Cod)), i - start, echo)
            If IsNothing(nrs) Then
                errors.Add(String.Format(GetMsg("ImportNoParcelNrs"), p.ClientNr, p.to_addr.Name))
            Else
                For j = 0 To nrs.Length - 1
                    ' Every parcel stores nrs(0) as firstpnr, and record start + j gets nrs(j).
                    saveParcel(PDatas(start + j), chk, nrs(0), nrs(j))
                Next
                firsts.Add(nrs(0))
            End If
            start = i
        Next
        Return firsts
    End Function

    Private Sub saveParcel(p As ParcelData, chk As CheckResult, firstPnr As String, pnr As String)
        ' House numbers are stored as integers; text that doesn't parse, such as "12a" or "",
        ' becomes DBNull.
        Dim hn = Function(h As String)
                     Dim n As Integer
                     Return If(Integer.TryParse(h, n), CObj(n), DBNull.Value)
                 End Function
        Dim cols As New Dictionary(Of String, Object) From {
            {"firstpnr", firstPnr}, {"nr", p.PNum}, {"pcount", p.PCount},
            {"from_name", p.from_addr.Name}, {"from_address", p.from_addr.Address}, {"from_housenumber", hn(p.from_addr.HouseNumber)}, {"from_housenumberinfo", p.from_addr.HouseNumberInfo},
            {"from_zip", p.from_addr.Zip}, {"from_city", p.from_addr.City}, {"from_country", p.from_addr.Country}, {"from_contact", p.from_addr.Contact}, {"from_phone", p.from_addr.Phone}, {"from_email", p.from_addr.Email},
            {"to_matchcode", p.to_addr.MatchCode}, {"to_name", p.to_addr.Name}, {"to_address", p.to_addr.Address}, {"to_housenumber", hn(p.to_addr.HouseNumber)}, {"to_housenumberinfo", p.to_addr.HouseNumberInfo},
            {"to_zip", p.to_addr.Zip}, {"to_city", p.to_addr.City}, {"to_country", p.to_addr.Country}, {"to_contact", p.to_addr.Contact}, {"to_phone", p.to_addr.Phone},
            {"email", p.to_addr.Email}, {"smsnr", p.to_addr.SMS}, {"cod", MyCDbl_ForSql(p.Cod)}, {"curr", p.Curr}, {"codref", p.to_addr.CodRef}, {"clientref", p.to_addr.Reference},
            {"info", p.Content}, {"weight", MyCDbl_ForSql(p.Weight)}, {"depo", chk.Depo}, {"sortinginfo", chk.SortingInfo}, {"driver", chk.Driver},
            {"b2c", If(Tours.ToursUtil.This.GetB2CChar(p.ClientNr) = "C", 1, 0)}, {"imported", p.Imported}, {"pcname", Environment.MachineName}}
        ' Each key becomes "key=?" and the values bind in the same order, because a Dictionary's
        ' Keys and Values enumerate alike; pnr is appended last for the WHERE placeholder.
        dbExec("UPDATE parcels SET " & String.Join(", ", cols.Keys.Select(Function(c) c & "=?")) & " WHERE parcelnr=?", cols.Values.Concat({pnr}).ToArray)
        Dim svcs As New List(Of Object())
        ' A COD above zero becomes service 1 with the amount as its info, ahead of the checked
        ' services.
        If Val(MyCDbl_ForSql(p.Cod)) > 0 Then svcs.Add({1, MyCDbl_ForSql(p.Cod)})
        If Not IsNothing(chk.Services) Then svcs.AddRange(chk.Services.Select(Function(sv) New Object() {sv.SID, sv.Params}))
        For Each sv In svcs
            dbExec("INSERT INTO services (parcelnr, serviceid, info) VALUES (?, ?, ?)", pnr, sv(0), sv(1))
        Next
    End Sub

    ''' <summary>
    ''' What the settings ask for after an import: the labels of the shipments printed, the file
    ''' moved to the save folder (in a subfolder of the day with FoldersByDate) or deleted.
    ''' </summary>
    Friend Sub AfterImport(firsts As List(Of String), owner As Form)
        With importSettings.AfterImport
            If .Print AndAlso firsts.Count > 0 Then PrintLabels(Nothing, firsts, Nothing, owner)
            If Not File.Exists(fName) Then Exit Sub
            ' Move with a save folder wins over Delete, and the source is removed only when the
            ' copy succeeded.
            If .Move AndAlso .SaveFolder <> "" Then
                Dim dest As String = If(.FoldersByDate, CreateFoldersByDate(.SaveFolder), .SaveFolder)
                Directory.CreateDirectory(dest)
                If TryCopy(fName, GetNewFName(Path.Combine(dest, Path.GetFileName(fName)))) Then TryKill(fName)
            ElseIf .Delete Then
                TryKill(fName)
            End If
        End With
    End Sub

    Private Sub showErrorLog(errorFile As String)
        ' Opens first the copy that moveToErrorFolder left in the Error folder (the name without
        ' extension), then the log.
        Common.ShowExplorer(Path.Combine(Path.GetDirectoryName(errorFile), Path.GetFileNameWithoutExtension(errorFile)), True)
        Common.ShowExplorer(errorFile, False)
    End Sub

    Private Sub moveToErrorFolder(initFolder As String, errorFolder As String, fName As String)
        TryCopy(fName, Path.Combine(errorFolder, Path.GetFileNameWithoutExtension(fName)))
        TryKill(fName)
    End Sub


    Private Function checkErrorFolder(errorFolder As String)
        If Not Directory.Exists(errorFolder) Then
            Try
                Directory.CreateDirectory(errorFolder)
            Catch ex As Exception
                This.Show("BRIRODOR Connect DataImport", "Cannot create Error subdirectory in source directory, please create it manually!", AUTO_HIDE_ERR)
                Return False
            End Try
        End If
        Return True
    End Function


    Private Sub MakeMultiData(ByRef PDatas() As ParcelData)
        ' Expands each record of PCount n into n records numbered 1..n, while a DontMultiply
        ' record (given as "k/n") stays one. Example: counts 3 and 1 plus one "2/2" give 3 + 1 + 1
        ' = 5. When there is no growth, there is nothing to expand.
        Dim newLen = (From i In PDatas Where Not i.DontMultiply Select i.PCount).Sum + PDatas.Where(Function(i) i.DontMultiply).Count
        If newLen <= PDatas.Length Then Exit Sub

        Dim tDats(newLen - 1) As ParcelData

        Dim j As Integer = 0
        For i = 0 To PDatas.Length - 1
            If PDatas(i).DontMultiply Then
                tDats(j) = PDatas(i)
                j += 1
            Else
                For t = 0 To PDatas(i).PCount - 1
                    tDats(j) = PDatas(i)
                    tDats(j).PNum = t + 1
                    ' With CodToFirstParcel, the COD and its reference stay only on parcel 1.
                    If importSettings.General.CodToFirstParcel And tDats(j).PNum > 1 Then
                        tDats(j).Cod = ""
                        tDats(j).to_addr.CodRef = ""
                    End If
                    j += 1
                Next
            End If
        Next
        PDatas = tDats

    End Sub

End Class
