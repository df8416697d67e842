Imports System.IO
Imports BRIRODOR.WSC
Imports BRIRODOR.Utility

Module mdlDataTransfer

    Dim WithDlg As Boolean = False
    ''' <summary>
    ''' Val gives 0 for empty or non-numeric text, so only a nonzero number turns this on. The value
    ''' is read once per run.
    ''' </summary>
    Dim WeightReq As Boolean = Val(mdlXml.GetXmlAttr("Routing", "SendWeight", "", "")) <> 0
    Dim OKParcels As String
    Dim pcls_smsSent As List(Of String)
    Dim TimeStamp As String

    Private dataTransferLocker As New Object
    ''' <param name="selectedParcels">List of parcel numbers that will be send. If Nothing, use all packages.</param>
    Public Function StartDataTransfer(ByVal ShowDlg As Boolean, Optional ownerFrm As Form = Nothing, Optional selectedParcels As Long() = Nothing, Optional hasEmergency As Boolean = False) As Boolean
        ' Whole transfers run one at a time, so two calls never use the shared temporary folder
        ' together.
        SyncLock dataTransferLocker
            Return StartDataTransfer_locked(ShowDlg, ownerFrm, selectedParcels, hasEmergency)
        End SyncLock
    End Function

    ''' <summary>
    ''' Writes the unsent (or the selected) parcels as DTU XML files, zips and sends them one by one, over
    ''' HTTP when config.xml Settings/@HttpDataSending is 1, else over SFTP, and flags the parcels of each
    ''' file that arrived. With ShowDlg a wait dialog runs meanwhile and the result is shown.
    ''' </summary>
    Private Function StartDataTransfer_locked(ShowDlg As Boolean, ownerFrm As Form, selectedParcels As Long(), hasEmergency As Boolean) As Boolean
        WithDlg = ShowDlg
        Dim prg As frmProgress = Nothing
        If WithDlg Then
            prg = New frmProgress With {.Owner = ownerFrm}
            prg.Wait()
        End If
        Dim pcls As Long() = selectedParcels
        Dim byFile As Dictionary(Of String, Long()) = Nothing
        Dim ok As Boolean
        Try
            clearTmpFiles()
            ok = DataSending.Engine.This.PrepareData(If(pcls Is Nothing OrElse pcls.Length = 0, DataSending.ParcelDataCollector.CollectionType.Regular, DataSending.ParcelDataCollector.CollectionType.Selected), DataSendingTmpFolder, pcls, byFile) AndAlso zipXMLFiles()
            Dim http As Boolean = GetXmlAttr("Settings", "HttpDataSending", "", "0") = "1"
            For Each f In If(ok, byFile, New Dictionary(Of String, Long()))
                Dim zip() As String = {Path.ChangeExtension(f.Key, ".zip")}
                ok = If(http, SendFilesViaHttp(zip, hasEmergency), PutToFtp(zip)) AndAlso DataSending.Engine.This.SetDatasentFlag(If(http, "H"c, "F"c), New Dictionary(Of String, Long()) From {{f.Key, f.Value}}) AndAlso ok
            Next
        Finally
            clearTmpFiles()
            If prg IsNot Nothing Then prg.Hide() : prg.Dispose()
        End Try
        If WithDlg Then MsgBox(GetMsg(If(IsNothing(pcls), "NoParcelData", If(ok, "DataSent", "DataNotSent"))), If(ok, MsgBoxStyle.Information, MsgBoxStyle.Exclamation))
        Return ok
    End Function

    Private Sub clearTmpFiles()
        ' Deletes every file in the folder, whatever its type.
        TryKill(Directory.GetFiles(DataSendingTmpFolder))
    End Sub

    Private _dataSendingTmpFolder As String = Nothing
    ''' <summary>
    ''' Gets the directory for storing temporary files needed for packge data sending.
    ''' </summary>
    Public ReadOnly Property DataSendingTmpFolder() As String
        Get
            ' The path is kept once its folder exists. A folder that cannot be created is tried
            ' again at the next access; meanwhile the path is returned, and the self-test reports it.
            If IsNothing(_dataSendingTmpFolder) Then
                Dim tmpFolder As String = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BRIRODOR Connect"), "DataSendingTmp")
                If Not Directory.Exists(tmpFolder) Then
                    Try
                        Directory.CreateDirectory(tmpFolder)
                    Catch ex As Exception
                        MsgBox(String.Format("Unable to create temporary directory {0} for datansending!", tmpFolder), MsgBoxStyle.Critical, "Error")
                        Return tmpFolder
                    End Try
                End If
                _dataSendingTmpFolder = tmpFolder
            End If
            Return _dataSendingTmpFolder
        End Get
    End Property


    Private Function zipXMLFiles() As Boolean

        Dim tmpFiles = Directory.GetFiles(mdlDataTransfer.DataSendingTmpFolder, "*.xml")

        For i = 0 To tmpFiles.Length - 1
            ' Each name.xml becomes name.zip beside it, and the xml is deleted only after its zip
            ' succeeds. The first failure returns False and leaves the remaining xml files
            ' unzipped.
            If ZipUtil.ZipFile(tmpFiles(i), Path.Combine(Path.GetDirectoryName(tmpFiles(i)), Path.GetFileNameWithoutExtension(tmpFiles(i)) & ".zip")) Then
                Common.TryKill(tmpFiles(i))

            Else : Return False

            End If
        Next

        Return True

    End Function

    Public Function PutToFtp(MyFiles() As String) As Boolean
        SyncLock putToFtpLocker
            Return PutToFtp_locked(MyFiles)
        End SyncLock
    End Function

    Public Sub CreateKey()
        TryKill(Application.StartupPath & "\_")
        Dim Lines = Split("PuTTY-User-Key-File-2: ssh-dss#Encryption: aes256-cbc#Comment: imported-openssh-key#Public-Lines: 10#<PUBLIC_KEY_LINES>#Private-Lines: 1#<PRIVATE_KEY_LINE>#Private-MAC: <PRIVATE_MAC>", "#")
        For Each line In Lines
            AddRowToFile(Application.StartupPath & "\_", line, Nothing, True, True)
        Next
        IO.File.SetAttributes(Application.StartupPath & "\_", IO.FileAttributes.Hidden)
    End Sub

    Public Function SendFilesViaHttp(ByVal files As String(), _
                                     Optional ByVal hasEmergency As Boolean = False) As Boolean
        ' HTTP sending uses its own lock, separate from FTP, so one HTTP send and one FTP upload
        ' can run at the same time.
        SyncLock httpSendingLocker
            Return SendFilesViaHttp_locked(files, hasEmergency)
        End SyncLock
    End Function

    Private Function SendFilesViaHttp_locked(files As String(), hasEmergency As Boolean) As Boolean
        Dim svc As New PHPWebService
        AddHandler svc.ErrorOccured, AddressOf phpWebSvcErrHandler
        Return files.All(Function(f) svc.SendZIPXMLFile(f, hasEmergency))
    End Function

    Private Sub phpWebSvcErrHandler(sender As PHPWebService, ex As Exception)
        ' Formatting the exception writes its full text, including the stack trace.
        WriteLog(String.Format("SendDataByHttp - {0}", ex))
    End Sub

    ''' <summary>
    ''' VB names are case-insensitive, so this is the putToFtpLocker that PutToFtp locks.
    ''' </summary>
    Dim puttoftplocker As New Object
#Region "FTP"
    ''' <summary>
    ''' Puts the files with psftp (putty-tools) to the carrier's host, logging in with the key of CreateKey;
    ''' the key is deleted again. A failure is logged.
    ''' </summary>
    Private Function PutToFtp_locked(MyFiles() As String) As Boolean
        Dim key As String = Path.Combine(Application.StartupPath, "_")
        Dim script As String = Path.Combine(DataSendingTmpFolder, "psftp.txt")
        Try
            CreateKey()
            File.WriteAllLines(script, MyFiles.Select(Function(f) "put """ & f & """"))
            Dim host As String = New Uri(GetXmlAttr("WebService", "Host", "", "")).Host
            Using p As Process = Process.Start(New ProcessStartInfo("psftp", String.Format("-batch -i ""{0}"" -b ""{1}"" {2}", key, script, host)) With {.UseShellExecute = False, .RedirectStandardError = True})
                Dim err As String = p.StandardError.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New IOException(err)
            End Using
            Return True
        Catch ex As Exception
            WriteLog(String.Format("PutToFtp - {0}", ex))
            Return False
        Finally
            TryKill({key, script})
        End Try
    End Function


    Dim httpSendingLocker As New Object


#End Region
End Module
