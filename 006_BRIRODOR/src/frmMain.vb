' This is the main window. It sends menu items and a row of picture buttons to the dialogs and
' owned windows of the program, and it keeps background jobs running. Timers start the jobs on
' worker threads: data transfer, the client check, the online test, clipboard processing, folder
' import and update checks. Those threads return their results to the window through Invoke or
' BeginInvoke. A fader thread shares MyTrans and ActTT with pctTooltip_Paint to fade in numbered
' tooltip images. The load handler does the first online test, starts the first tooltip fade-in
' and then switches the background timers on.
Imports BRIRODOR.WSC.PHPWebService
Imports BRIRODOR.WSC
Imports BRIRODOR.DalveTor
Imports BRIRODOR.Update
Imports BRIRODOR.ScanAndPrint
Imports BRIRODOR.DataImport
Imports BRIRODOR.Utility
Imports BRIRODOR.Smtp
Imports BRIRODOR.Tours

Public Class frmMain

    'Utolsó toottip azonosítója.
    Dim LastTT As Integer
    'Éppen kiírandó tooltip.
    Dim ActTT As Integer
    'Ez mondja meg, hogy a szöveg milyen átlátszó.
    Dim MyTrans As Single

    'Ez mondja meg egyelőre, hogy milyen színösszeállítást változtassunk ki.
    Dim MatrixItems As Single()()
    'Színváltoztató objektum.
    Dim MyColMatrix As Drawing.Imaging.ColorMatrix
    'Képprobáló objektum.
    Dim ImageAttr As Drawing.Imaging.ImageAttributes
    'Rect struktúra definiálása megjelenítő négyszög paraméterezéséhez.
    Dim ToolTipRect As Rectangle
    'RectF struktúra definiálása megjelenítő négyszög paraméterezéséhez.
    Dim ToolTipRectF As RectangleF

    ''' <summary>
    ''' The automatic data transfer thread. It is kept so that a timer tick can see a transfer still
    ''' running and skip starting another.
    ''' </summary>
    Dim DTThread As System.Threading.Thread
    ''' <summary>
    ''' Created unstarted in the constructor, so tmrCheckClient_Tick can read ThreadState from the
    ''' first tick on without a Nothing check.
    ''' </summary>
    Dim CCThread As System.Threading.Thread

    ''' <summary>
    ''' The ok or x mark drawn over pctOnline. It stays Nothing until tmrMain_Tick first sees a
    ''' known online state, and until then pctOnline_Paint draws nothing.
    ''' </summary>
    Dim imgOnline As Image

    ''' <summary>
    ''' Highest tooltip number for the language in use. It is read at load and again after each
    ''' language change, because the images are named per language.
    ''' </summary>
    Dim LastResItemNr As Integer

    ''' <summary>
    ''' Lock object only. Files reported by the folder watcher are imported one at a time.
    ''' </summary>
    Dim oneFileImport As Object
    ''' <summary>
    ''' The label list window last opened from the menu. Imports refresh it while it is shown.
    ''' </summary>
    Dim refListForPrint2 As FrmListForPrint2

    ''' <summary>
    ''' A new instance replaces this one at every update check, and its three events are joined
    ''' again each time.
    ''' </summary>
    Dim appUpdater As Updater
    ''' <summary>
    ''' True only for a check started from the menu. It makes "no new version" be reported, and
    ''' updater_UpdateDone clears it after every check.
    ''' </summary>
    Dim showInfoIfNoUpdate As Boolean

    ''' <summary>
    ''' Joins the handlers that the designer does not: keys, resize and click of the form, network
    ''' changes, scan-and-print messages, files for the automatic import and locked clients.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        oneFileImport = New Object
        ' An unstarted thread has ThreadState Unstarted rather than Running. The first client
        ' check tick therefore replaces it with a fresh thread and starts that.
        CCThread = New Threading.Thread(AddressOf Clients.CheckDataAndLock)
        AddHandler KeyUp, AddressOf frmMain_KeyUp
        AddHandler Resize, AddressOf Form1_Resize
        AddHandler Click, AddressOf frmMain_Click
        ' When the network drops, the online state goes False at once without a test. When it
        ' returns, the full test runs through pctOnline_ChangeTag.
        AddHandler Net.NetworkInformation.NetworkChange.NetworkAvailabilityChanged, AddressOf networkAvailabilityChanged
        AddHandler GetPrintData.ErrorOccurred, AddressOf PS_ErrorMsg
        ' Each file the watcher reports goes to newFileToImport together with the name of its
        ' import settings.
        AddHandler FileSystemWatcher.Instance.FileAdded, AddressOf newFileToImport
        AddHandler Clients.LockedClientsOccured, AddressOf clients_LockedClientsOccured
    End Sub

    ''' <summary>
    ''' The client check (a worker thread) found client numbers that the service reports as no longer
    ''' active: the user is told which.
    ''' </summary>
    Private Sub clients_LockedClientsOccured(lockedClients As List(Of String))
        ' The client check raises this on its worker thread. BeginInvoke posts the call to the UI
        ' thread without waiting, so the check can finish while the message box is open.
        If InvokeRequired Then
            BeginInvoke(New Clients.LockedClientsOccuredHandler(AddressOf clients_LockedClientsOccured), lockedClients)
            Exit Sub
        End If
        ' The locked client numbers are listed after the message text, comma separated, for
        ' example "1001, 1002".
        MessageBox.Show(Me, GetMsg("LockedClients") & vbCrLf & String.Join(", ", lockedClients), GetMsg("WarningTitle"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' Starts the background work: the import folders are watched, the online state is tested,
    ''' the holiday calendars load, the first tooltip fades in and the timers run.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The resource name prefix depends on the language. For SelLang "en" it is "ToolTip_EN_",
        ' and GetLastResItemNr gives the highest number found under it.
        LastResItemNr = GetLastResItemNr("ToolTip_" & UCase(SelLang) & "_")
        ' The designer text of lblVer holds a format placeholder, which is filled with the
        ' assembly version here.
        lblVer.Text = String.Format(lblVer.Text, GetType(frmMain).Assembly.GetName().Version)
        ' The login keeps the user who logged in as Login/@LastUser.
        lblWelcomeUser.Text = String.Format(lblWelcomeUser.Text, GetXmlAttr("Login", "LastUser"))
        Set_lnkDotNetInstall_Visible()
        FileSystemWatcher.Instance.Init()
        ' The online test runs once at once instead of waiting for the first tmrOnline tick.
        ' pctOnline.Tag stays Nothing until it finishes, and tmrMain_Tick skips the online display
        ' meanwhile.
        tmrOnline_Tick(Nothing, Nothing)
        DB.Holidays.AsyncInit()
        ' The first tooltip starts fading in without waiting for tmrTooltip.
        pctTooltip_Click(Nothing, Nothing)
        ' The background timers are switched on only after the watcher, the online test and the
        ' holiday calendars have been started above.
        For Each tmr As Windows.Forms.Timer In {tmrDataTransfer, tmrUpdateSt, tmrDataImport, tmrUpdateApp, tmrCheckClient, tmrCtrlProcess}
            tmr.Enabled = True
        Next
    End Sub

    Private Delegate Sub Me_Refresh_Delegated()
    ''' <summary>
    ''' Repaints the whole form from any thread. Invoke is synchronous, so the fader thread waits
    ''' for each repaint before it raises the opacity again.
    ''' </summary>
    Private Sub Me_Refresh()

        ' Once the form is disposed, a fader thread still running stops asking for repaints.
        If Me.IsDisposed Then
            Exit Sub
        End If

        If Me.InvokeRequired Then
            Me.Invoke(New Me_Refresh_Delegated(AddressOf Me_Refresh))
            Exit Sub
        End If

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Runs on its own thread. It moves to the next tooltip and raises MyTrans from 0 in steps of
    ''' 0.05, repainting after each step, which gives about 21 frames.
    ''' </summary>
    Private Sub PaintTooltip()
        MyTrans = 0
        ActTT += 1
        ' Wraps to the first image. For example, with LastResItemNr 4, ActTT goes from 4 to 5,
        ' which is above 4, so it becomes 1. After a language change with fewer images, the same
        ' check also brings a larger ActTT back to 1.
        If ActTT > LastResItemNr Then ActTT = 1
        Dim df As Single = 0
        While df <= 1
            MyTrans = df
            Me_Refresh()
            Application.DoEvents()
            df += 0.05
        End While
        ' Adding 0.05 repeatedly in Single does not land exactly on 1. The last frame is therefore
        ' drawn with full opacity set explicitly.
        MyTrans = 1
        Me_Refresh()
        LastTT = ActTT
    End Sub

    Private Sub frmMain_KeyUp(sender As Object, e As KeyEventArgs)
        ' Ctrl+Alt+S shows the maintenance menu. Nothing in this form hides it again.
        If e.Alt AndAlso e.Control AndAlso e.KeyCode = Keys.S Then
            mnuMaintenance.Visible = True
        End If
    End Sub

    'Új adatokat importál
    Private Sub newFileToImport(ByVal settingsName As String, ByVal fileName As String)

        ' Several files can arrive close together, and the lock makes each import finish before
        ' the next begins. The list refresh is inside the lock, so it shows the finished import.
        SyncLock oneFileImport
            Dim ai As New AutoImport
            ai.Start(fileName, settingsName)

            If Not IsNothing(refListForPrint2) AndAlso refListForPrint2.Visible Then
                refListForPrint2.UpdateList()
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Reloads the texts of the menus, the status bar and the form from the form's resources after
    ''' a language change. Afterwards the tooltip fade-in starts again in the new language.
    ''' </summary>
    Friend Sub ApplyLngResources()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.SuspendLayout()
        '
        'dataItem
        '
        resources.ApplyResources(Me.dataItem, "dataItem")
        '
        'custData
        '
        resources.ApplyResources(Me.custData, "custData")
        '
        'importItem
        '
        resources.ApplyResources(Me.importItem, "importItem")
        '
        'exportItem
        '
        resources.ApplyResources(Me.exportItem, "exportItem")
        '
        'emtyDBItems
        '
        resources.ApplyResources(Me.emtyDBItems, "emtyDBItems")
        '
        'MenuItem5
        '
        resources.ApplyResources(Me.MenuItem5, "MenuItem5")
        '
        'mnuAplExport
        '
        resources.ApplyResources(Me.mnuAplExport, "mnuAplExport")
        '
        'mnuPrintCodList
        '
        resources.ApplyResources(Me.mnuPrintCodList, "mnuPrintCodList")
        '
        'MenuItem8
        '
        resources.ApplyResources(Me.MenuItem8, "MenuItem8")
        '
        'exitItem
        '
        resources.ApplyResources(Me.exitItem, "exitItem")
        '
        'settingsItem
        '
        resources.ApplyResources(Me.settingsItem, "settingsItem")
        '
        'setLangItem
        '
        resources.ApplyResources(Me.setLangItem, "setLangItem")
        '
        'pnumbersItem
        '
        resources.ApplyResources(Me.pnumbersItem, "pnumbersItem")
        '
        'mnuOtherSettings
        '
        resources.ApplyResources(Me.mnuOtherSettings, "mnuOtherSettings")
        '
        'MenuItem6
        '
        resources.ApplyResources(Me.MenuItem6, "MenuItem6")
        '
        'addDelPwdItem
        '
        resources.ApplyResources(Me.addDelPwdItem, "addDelPwdItem")
        '
        'MenuItem4
        '
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        '
        'MenuItem1
        '
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'createItem
        '
        resources.ApplyResources(Me.createItem, "createItem")
        '
        'mnuListForPrint
        '
        Dim isVisible As Boolean = Me.mnuListForPrint.Visible
        ' ApplyResources can also set Visible from the resources. The visibility chosen at run
        ' time is therefore saved before the call and restored after it. The same is done for
        ' mnuTT and mnuPickupReq.
        resources.ApplyResources(Me.mnuListForPrint, "mnuListForPrint")
        Me.mnuListForPrint.Visible = isVisible
        '
        'mnuLabelErase
        '
        resources.ApplyResources(Me.mnuLabelErase, "mnuLabelErase")
        '
        'createListItem
        '
        resources.ApplyResources(Me.createListItem, "createListItem")
        '
        'MenuItem3
        '
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        '
        'mnuCtrlScan
        '
        resources.ApplyResources(Me.mnuCtrlScan, "mnuCtrlScan")
        '
        'MenuItem7
        '
        resources.ApplyResources(Me.MenuItem7, "MenuItem7")
        '
        'mnuParcelCount
        '
        resources.ApplyResources(Me.mnuParcelCount, "mnuParcelCount")
        '
        'mnuDataAccept
        '
        resources.ApplyResources(Me.mnuDataAccept, "mnuDataAccept")
        '
        'mnuEServices
        '
        resources.ApplyResources(Me.mnuEServices, "mnuEServices")
        '
        'mnuSendClientEmail
        '
        resources.ApplyResources(Me.mnuSendClientEmail, "mnuSendClientEmail")
        '
        'mnuSendClientEmail2
        '
        resources.ApplyResources(Me.mnuSendClientEmail2, "mnuSendClientEmail2")
        '
        'mnuSendClientSMS
        '
        resources.ApplyResources(Me.mnuSendClientSMS, "mnuSendClientSMS")
        '
        'mnuTT
        '
        isVisible = Me.mnuTT.Visible
        resources.ApplyResources(Me.mnuTT, "mnuTT")
        Me.mnuTT.Visible = isVisible
        '
        'mnuPickupReq
        '
        isVisible = Me.mnuPickupReq.Visible
        resources.ApplyResources(Me.mnuPickupReq, "mnuPickupReq")
        Me.mnuPickupReq.Visible = isVisible
        '
        'mnuUpdateCOD
        '
        resources.ApplyResources(Me.mnuUpdateCOD, "mnuUpdateCOD")
        '
        'MenuItem2
        '
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        '
        'MenuItem9
        '
        resources.ApplyResources(Me.MenuItem9, "MenuItem9")
        '
        'mnuPNRangeOrder
        '
        resources.ApplyResources(Me.mnuPNRangeOrder, "mnuPNRangeOrder")
        '
        'MenuItem10
        '
        resources.ApplyResources(Me.MenuItem10, "MenuItem10")
        '
        'mnuHelpMenu
        '
        resources.ApplyResources(Me.mnuHelpMenu, "mnuHelpMenu")
        '
        'mnuHelp
        '
        resources.ApplyResources(Me.mnuHelp, "mnuHelp")
        '
        'mnuVerInfo
        '
        resources.ApplyResources(Me.mnuVerInfo, "mnuVerInfo")
        '
        'mnuSearchForUpdate
        '
        resources.ApplyResources(Me.mnuSearchForUpdate, "mnuSearchForUpdate")
        '
        'SBar
        '
        resources.ApplyResources(Me.SBar, "SBar")
        '
        'sbpInfo
        '
        resources.ApplyResources(Me.sbpInfo, "sbpInfo")
        '
        'sbpDate
        '
        resources.ApplyResources(Me.sbpDate, "sbpDate")
        '
        'sbpTime
        '
        resources.ApplyResources(Me.sbpTime, "sbpTime")
        '
        'mnuCommonTest
        '
        resources.ApplyResources(Me.mnuCommonTest, "mnuCommonTest")
        '
        'mnuMaintenance
        '
        resources.ApplyResources(Me.mnuMaintenance, "mnuMaintenance")
        '
        'mnuDeactivatePNRanges
        '
        resources.ApplyResources(Me.mnuDeactivatePNRanges, "mnuDeactivatePNRanges")
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        ' Layout is suspended while the resources are applied and done once here at the end.
        Me.ResumeLayout(False)
        Me.PerformLayout()

        Me.Hide()

        MyBase.Show()

        ' The tooltip images are per language, so the count is read again. A new fade-in then
        ' shows the next image under the new prefix.
        LastResItemNr = GetLastResItemNr("ToolTip_" & UCase(SelLang) & "_")
        Dim tooltipThread As New System.Threading.Thread(AddressOf PaintTooltip)
        tooltipThread.Start()

    End Sub

    Private Delegate Sub pctOnline_ChangeTag_Delegated()
    ''' <summary>
    ''' The online test result is stored in pctOnline.Tag, which tmrMain_Tick reads every second.
    ''' Called from a worker thread, Invoke makes Test run on the UI thread while that worker waits.
    ''' </summary>
    Private Sub pctOnline_ChangeTag()
        If pctOnline.InvokeRequired Then
            pctOnline.Invoke(New pctOnline_ChangeTag_Delegated(AddressOf pctOnline_ChangeTag))
        Else
            pctOnline.Tag = Test()
        End If
    End Sub

    Private Delegate Sub Set_sbpInfo_Text_Delegate()
    ''' <summary>
    ''' Clears the status bar text after an automatic transfer. It may be called from any thread.
    ''' </summary>
    Private Sub Set_sbpInfo_Text()
        If SBar.InvokeRequired Then
            SBar.Invoke(New Set_sbpInfo_Text_Delegate(AddressOf Set_sbpInfo_Text))
        Else
            sbpInfo.Text = ""
        End If
    End Sub

    Private Delegate Sub Set_pctWarning_Visible_Delegate()
    ''' <summary>
    ''' The warning picture stays visible while DataSendingNeeded reports data that is still to be
    ''' sent.
    ''' </summary>
    Private Sub Set_pctWarning_Visible()
        If pctWarning.InvokeRequired Then
            pctWarning.Invoke(New Set_pctWarning_Visible_Delegate(AddressOf Set_pctWarning_Visible))
        Else
            pctWarning.Visible = DataSendingNeeded()
        End If
    End Sub

    Private Delegate Sub Set_lnkDotNetInstall_Visible_Delegate()
    ''' <summary>
    ''' The link to the .NET installer shows while the installed framework is older than needed.
    ''' </summary>
    Private Sub Set_lnkDotNetInstall_Visible()
        If lnkDotNetInstall.InvokeRequired Then
            lnkDotNetInstall.Invoke(New Set_lnkDotNetInstall_Visible_Delegate(AddressOf Set_lnkDotNetInstall_Visible))
        Else
            lnkDotNetInstall.Visible = Not DotNetVersionInfo.IsProperlyVersion
        End If
    End Sub

    ''' <summary>
    ''' Body of the transfer thread. The transfer runs without an owner window, and the three UI
    ''' updates after it are each marshalled and waited for in turn.
    ''' </summary>
    Private Sub AutoDataTransfer()
        StartDataTransfer(False, Nothing, Nothing, False)
        Set_sbpInfo_Text()
        Set_pctWarning_Visible()
        Set_lnkDotNetInstall_Visible()
    End Sub

    Private Sub tmrDataTransfer_Tick(sender As Object, e As EventArgs) Handles tmrDataTransfer.Tick
        ' One automatic transfer at a time, off the UI thread.
        If DTThread IsNot Nothing AndAlso DTThread.IsAlive Then Exit Sub
        DTThread = New Threading.Thread(AddressOf AutoDataTransfer)
        DTThread.Start()
    End Sub

    ' Data menu: send the data now (pctSendData too).
    Private Sub mnuAplExport_Click(sender As Object, e As EventArgs) Handles mnuAplExport.Click
        ' The same transfer as the automatic one, but with this form as owner. Because it runs on
        ' the UI thread, the warning can be set directly.
        StartDataTransfer(True, Me)
        pctWarning.Visible = DataSendingNeeded()
    End Sub

    Private Sub pctWarning_Click(sender As Object, e As EventArgs) Handles pctWarning.Click
        Using dlg As New FrmDisableBck
            ' Only an OK in the dialog leads on to sending the data.
            If dlg.ShowDialog(Me) = DialogResult.OK Then mnuAplExport_Click(Nothing, Nothing)
        End Using
    End Sub

    'Adatok felvitele
    Private Sub custData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles custData.Click
        Dim dlg As New frmCustomerData
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    'Deletes the master data (the address book)
    Private Sub emtyDBItems_Click(sender As Object, e As EventArgs) Handles emtyDBItems.Click
        Using dlg As New frmEmptyDb
            dlg.ShowDialog(Me)
        End Using
    End Sub

    'Adatok importálása
    Private Sub importItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles importItem.Click
        Using dlg As New frmDataImport
            dlg.ShowDialog(Me)
        End Using
        If Not IsNothing(refListForPrint2) AndAlso refListForPrint2.Visible Then refListForPrint2.UpdateList()
    End Sub

    'Csomagadatok exportálása CSV fájlba (kódlap: CsvExport/@CodePage)
    Private Sub exportItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exportItem.Click
        ' An empty name means the save dialog was cancelled.
        Dim fName As String = GetFileFromDlg("Save", "parcels.csv", "CSV (*.csv)|*.csv", "csv")
        If fName = "" Then Exit Sub
        ' Rows whose deleted column is NULL or empty count as live parcels. The export is ordered
        ' by parcel number.
        Dim data As DataTable = GetDBData("SELECT * FROM parcels WHERE deleted IS NULL OR deleted='' ORDER BY parcelnr")
        If IsNothing(data) Then Exit Sub
        ' Any existing file of that name is removed before the CSV is written.
        TryKill(fName)
        DataTableToCsv(data, fName)
    End Sub

    'Kilépés
    Private Sub exitItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows scan-and-print messages in lblSPStatus. It is raised by GetPrintData and also called
    ''' directly by processScan with sender Nothing. Errors are red and other messages use the
    ''' form's own colour.
    ''' </summary>
    Private Sub PS_ErrorMsg(sender As Object, e As GetPrintData.ErrorOccurredEventHandler_Argument)
        If e.Type = GetPrintData.ErrorOccurredEventHandler_Argument.MessageType.Error Then
            lblSPStatus.ForeColor = Color.Red
        Else
            lblSPStatus.ForeColor = ForeColor
        End If
        lblSPStatus.Text = e.Message
        ' The label is repainted at once, so the message shows even while the scan handler is
        ' still running on the UI thread.
        lblSPStatus.Refresh()
    End Sub

    Private Sub networkAvailabilityChanged(sender As Object, e As System.Net.NetworkInformation.NetworkAvailabilityEventArgs)
        If Not e.IsAvailable Then
            pctOnline.Tag = False
        Else
            pctOnline_ChangeTag()
        End If
    End Sub

    'Nyelv megváltoztatásához.
    Private Sub setLangItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles setLangItem.Click
        Dim selLangDlg As New frmSelLang
        ' The new language is applied only when the dialog ends with OK.
        If selLangDlg.ShowDialog(Me) = DialogResult.OK Then ApplyLngResources()
    End Sub

    'Törlési jelszó engedélyezése, elutasítása.
    Private Sub addDelPwdItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addDelPwdItem.Click
        Dim delPwdDlg As New frmDeletePwd
        delPwdDlg.ShowDialog(Me)
    End Sub

    'Nyomtató beállítások, tesztoldal.
    Private Sub mnuOtherSettings_Click(sender As Object, e As EventArgs) Handles mnuOtherSettings.Click
        Using dlg As New frmPrintingTestPage
            dlg.ShowDialog(Me)
        End Using
    End Sub

    'A cég címszámait kezelő dialógusablak megjelenítése.
    Private Sub pnumbersItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnumbersItem.Click
        Dim PNdlg As New frmParcelNum
        PNdlg.Tag = "FromMenu"
        PNdlg.ShowDialog(Me)
    End Sub

    'Címkék létrehozása.
    Private Sub createItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles createItem.Click
        ' The window is owned and modeless, and EnableCtrls is called with False on this form
        ' while it is open. Through ownership it follows the main window's minimize, restore and
        ' click in Form1_Resize and frmMain_Click.
        Dim createDialog As New frmCreate()
        Me.AddOwnedForm(createDialog)
        EnableCtrls(Me, False)
        createDialog.Show()
    End Sub

    ''' <summary>
    ''' A new label list (report definition), also from pctPrintList.
    ''' </summary>
    Private Sub createListItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles createListItem.Click
        Using dlg As New frmCreateReport
            dlg.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    'Másodpercek frissítése.
    Private Sub tmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMain.Tick
        ' Updated on every tick. "Long Date" formats the date by the current culture.
        sbpTime.Text = Format(Now, "HH:mm:ss")
        sbpDate.Text = Format(Now, "Long Date")

        ' Nothing until the first online test has finished.
        If IsNothing(pctOnline.Tag) Then Exit Sub
        ' Tag is an Object and is converted to Boolean late-bound here.
        Dim isOnline As Boolean = pctOnline.Tag

        Dim onlineStr As String = IIf(isOnline, "Online", "Offline")
        ' The image and label change only when the state flips. For example, with Tag True and the
        ' label showing "Offline", it becomes "Online" in lime green, the picture becomes "online"
        ' and the mark becomes "ok".
        If lblOnline.Text <> onlineStr Then
            SetResImg(pctOnline, LCase(onlineStr))
            lblOnline.Text = onlineStr
            lblOnline.ForeColor = IIf(isOnline, Color.LimeGreen, Color.FromArgb(255, 0, 0))
            imgOnline = ResMan.GetObject(IIf(isOnline, "ok", "x"))
        End If
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Owned windows follow the main window. They are handled with False when it is minimized
        ' and with True in every other state.
        If Me.WindowState <> FormWindowState.Minimized Then
            ManageOwnedForms(Me, True)
        Else
            ManageOwnedForms(Me, False)
        End If
    End Sub

    ''' <summary>
    ''' Each button is a pair of pictures. Hovering over the plain one brings its animated twin to
    ''' the front, and pressing the twin gives it a sunken border. sender is used late-bound, so
    ''' each handled control must have a BorderStyle.
    ''' </summary>
    Private Sub Pictures_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctHomeAni.MouseDown, pctDatabaseAni.MouseDown, pctSendDataAni.MouseDown, pctPrintAni.MouseDown, pctPrintListAni.MouseDown
        sender.BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub Pictures_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctHomeAni.MouseUp, pctDatabaseAni.MouseUp, pctSendDataAni.MouseUp, pctPrintAni.MouseUp, pctPrintListAni.MouseUp
        ' Releasing the mouse restores the border, brings the plain picture back and runs the
        ' matching menu action. The home button closes the form.
        sender.BorderStyle = BorderStyle.None
        If sender Is pctPrintAni Then
            pctPrint.BringToFront()
            createItem_Click(Nothing, Nothing)
        ElseIf sender Is pctPrintListAni Then
            pctPrintList.BringToFront()
            createListItem_Click(Nothing, Nothing)
        ElseIf sender Is pctDatabaseAni Then
            pctDatabase.BringToFront()
            custData_Click(Nothing, Nothing)
        ElseIf sender Is pctHomeAni Then
            pctHome.BringToFront()
            exitItem_Click(Nothing, Nothing)
        ElseIf sender Is pctSendDataAni Then
            pctSendData.BringToFront()
            mnuAplExport_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub Pictures_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pctHomeAni.MouseLeave, pctDatabaseAni.MouseLeave, pctSendDataAni.MouseLeave, pctPrintAni.MouseLeave, pctPrintListAni.MouseLeave
        ' Leaving without a click swaps the plain picture back in and runs nothing.
        sender.BorderStyle = BorderStyle.None
        If sender Is pctPrintAni Then
            pctPrint.BringToFront()
        ElseIf sender Is pctPrintListAni Then
            pctPrintList.BringToFront()
        ElseIf sender Is pctDatabaseAni Then
            pctDatabase.BringToFront()
        ElseIf sender Is pctHomeAni Then
            pctHome.BringToFront()
        ElseIf sender Is pctSendDataAni Then
            pctSendData.BringToFront()
        End If
    End Sub

    Private Sub Pictures_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pctHome.MouseEnter, pctDatabase.MouseEnter, pctSendData.MouseEnter, pctPrint.MouseEnter, pctPrintList.MouseEnter
        If sender Is pctPrint Then
            pctPrintAni.BringToFront()
        ElseIf sender Is pctPrintList Then
            pctPrintListAni.BringToFront()
        ElseIf sender Is pctDatabase Then
            pctDatabaseAni.BringToFront()
        ElseIf sender Is pctHome Then
            pctHomeAni.BringToFront()
        ElseIf sender Is pctSendData Then
            pctSendDataAni.BringToFront()
        End If
    End Sub

    Private Sub frmMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A click on the main window restores every minimized owned window and activates each in
        ' turn, so the last owned window ends up in front.
        For Each subform As Form In Me.OwnedForms
            If subform.WindowState = FormWindowState.Minimized Then subform.WindowState = FormWindowState.Normal
            subform.Activate()
        Next
    End Sub

    'Verzió információ
    Private Sub mnuVerInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVerInfo.Click
        Dim newsDialog As New frmNews
        newsDialog.ShowDialog(Me)
    End Sub

    'Segítség
    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowHelp("")
    End Sub

    'Címkék kinyomtatása
    Private Sub mnuListForPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListForPrint.Click
        ' A new list window is made on every click, and the field keeps only the newest one for
        ' refreshes after imports.
        refListForPrint2 = New FrmListForPrint2()
        AddOwnedForm(refListForPrint2)
        EnableCtrls(Me, False)
        refListForPrint2.Show()
    End Sub

    ''' <summary>
    ''' Deletes the parcel whose number is asked for (the whole shipment when it is its first) and
    ''' frees the numbers.
    ''' </summary>
    Private Sub mnuLabelErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLabelErase.Click
        Dim nr As String = GetInputVal(GetMsg("EnterParcelNr"), Me)
        ' An empty answer or a cancelled input ends the handler without a message.
        If String.IsNullOrEmpty(nr) Then Exit Sub
        ' The typed number is brought to the stored parcel number format before the lookup.
        ' Otherwise an equal number typed differently would not be found.
        nr = ParcelNrFormat(nr)
        Dim dt As DataTable = dbQuery("SELECT parcelnr FROM parcels WHERE parcelnr=? AND (deleted IS NULL OR deleted='')", nr)
        If IsNothing(dt) OrElse dt.Rows.Count = 0 Then
            MessageBox.Show(Me, GetMsg("NoParcelData"), GetMsg("InfoTitle"))
        Else
            ' The same number is passed as both ends of the range to delete and free.
            DeleteAndFreeParcelNr(nr, nr, "mnuLabelErase")
        End If
        ' A deletion can leave data to be sent, so the warning picture is updated.
        pctWarning.Visible = DataSendingNeeded()
    End Sub

    'Kliens emailekkel kapcsolatos beállítások
    Private Sub mnuSendClientEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSendClientEmail.Click
        Dim dlg As New frmSendClientEmail
        dlg.ShowDialog(Me)
    End Sub

    'Kliens SMS küldés.
    Private Sub mnuSendClientSMS_Click(sender As Object, e As EventArgs) Handles mnuSendClientSMS.Click
        Dim dlg As New frmSendClientSMS
        dlg.ShowDialog(Me)
    End Sub

    'Tracking and Tracing
    Private Sub mnuTT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTT.Click
        Dim descDlg As New frmTrackAndTrace()
        Me.AddOwnedForm(descDlg)
        EnableCtrls(Me, False)
        descDlg.Show()
    End Sub

    'Címkelista kinyomtatása.
    Private Sub mnuPrintCodList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintCodList.Click
        Dim repDialog As New frmLabelList
        With repDialog
            ' Tag passes the path of the report definition to the dialog.
            .Tag = Application.StartupPath & "\Reports\Report0.xml"
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The acceptance list of the day: the label list Report0 of the parcels printed today.
    ''' </summary>
    Private Sub mnuDataAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDataAccept.Click
        ' The same report definition as the label list, limited to parcels whose printed date
        ' falls on today.
        mdlPrint.PrintDoc = mdlXml.OpenXmlFile(Application.StartupPath & "\Reports\Report0.xml")
        mdlPrint.FromDate = Today
        mdlPrint.ToDate = Today
        mdlPrint.dateType = "Printed"
        mdlPrint.PrintReport(Me)
    End Sub

    ''' <summary>
    ''' The number of parcels printed today.
    ''' </summary>
    Private Sub mnuParcelCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParcelCount.Click
        ' The printed column is matched by its leading text. The pattern "yyyy.MM.dd%" with
        ' today's date matches every time on that day, and deleted parcels are left out as in the
        ' export.
        Dim dt As DataTable = dbQuery("SELECT COUNT(*) FROM parcels WHERE printed LIKE ? AND (deleted IS NULL OR deleted='')", Today.ToString("yyyy.MM.dd") & "%")
        If IsNothing(dt) Then Exit Sub
        ' The single cell of the COUNT query fills the message.
        MessageBox.Show(Me, String.Format(GetMsg("ParcelCountToday"), dt.Rows(0)(0)), GetMsg("InfoTitle"))
    End Sub

    'Adatok generálása ctrl+c-ből.
    Private Sub mnuCtrlScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCtrlScan.Click
        Using dlg As New frmCtrlScan
            dlg.ShowDialog(Me)
        End Using
    End Sub

    Private Sub tmrCtrlProcess_Tick(sender As Object, e As EventArgs) Handles tmrCtrlProcess.Tick
        ' The timer is stopped while the clipboard is processed, so a slow pass or a dialog it
        ' opens cannot be entered again by the next tick. It restarts afterwards.
        tmrCtrlProcess.Stop()
        frmCtrlScan.ProcessClipboard(Me)
        tmrCtrlProcess.Start()
    End Sub

    'Tooltipek kirajzolását elindító eljárás.
    Private Sub tmrTooltip_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTooltip.Tick
        ' Every tick starts a separate fader thread that moves to the next image.
        Dim tooltipThread As New System.Threading.Thread(AddressOf PaintTooltip)
        tooltipThread.Start()
    End Sub

    Private Sub pctTooltip_Click(sender As Object, e As EventArgs) Handles pctTooltip.Click
        Dim tooltipThread As New System.Threading.Thread(AddressOf PaintTooltip)
        tooltipThread.Start()
    End Sub

    ''' <summary>
    ''' Draws tooltip ActTT of the language (ToolTip_EN_01, ...) with the opacity MyTrans.
    ''' </summary>
    Private Sub pctTooltip_Paint(sender As Object, e As PaintEventArgs) Handles pctTooltip.Paint
        ' The number is written with two digits. For example, ActTT 3 with English gives
        ' "ToolTip_EN_03", and a missing image draws nothing.
        Dim img As Image = ResMan.GetObject("ToolTip_" & UCase(SelLang) & "_" & Format(ActTT, "00"))
        If IsNothing(img) Then Exit Sub
        ' Only the alpha row is scaled. With MyTrans 0.5, each pixel is drawn at half its own
        ' alpha, and the colours are unchanged.
        MatrixItems = {New Single() {1, 0, 0, 0, 0}, New Single() {0, 1, 0, 0, 0}, New Single() {0, 0, 1, 0, 0}, New Single() {0, 0, 0, MyTrans, 0}, New Single() {0, 0, 0, 0, 1}}
        MyColMatrix = New Drawing.Imaging.ColorMatrix(MatrixItems)
        ImageAttr = New Drawing.Imaging.ImageAttributes
        ImageAttr.SetColorMatrix(MyColMatrix)
        ' The whole image is stretched over the whole box.
        ToolTipRect = New Rectangle(0, 0, pctTooltip.Width, pctTooltip.Height)
        e.Graphics.DrawImage(img, ToolTipRect, 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ImageAttr)
    End Sub

    'Frissítés a tempstat.xml fájlba. 5 percenként.
    Private Sub tmrUpdateSt_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdateSt.Tick
        tmrUpdateSt.Stop()
        UpdateStThread.Start()
    End Sub

    Private Sub pctOnline_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pctOnline.MouseEnter
        pctOnline.Refresh()
    End Sub

    ''' <summary>
    ''' The ok or x mark of the online state over the lower right quarter of the picture.
    ''' </summary>
    Private Sub pctOnline_Paint(sender As Object, e As PaintEventArgs) Handles pctOnline.Paint
        If IsNothing(imgOnline) Then Exit Sub
        ' Integer division puts the mark in the lower right quarter. For example, a 64 by 64
        ' picture gets a 32 by 32 mark at (32, 32).
        e.Graphics.DrawImage(imgOnline, pctOnline.Width \ 2, pctOnline.Height \ 2, pctOnline.Width \ 2, pctOnline.Height \ 2)
    End Sub

    Private Sub mnuPickupReq_Click(sender As Object, e As EventArgs) Handles mnuPickupReq.Click
        Dim f As New frmPickupReq
        f.ShowDialog(Me)
    End Sub

    Private Sub pctOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctOnline.Click
        ShowHelp("#OfflineOnline")
    End Sub

    Private Sub lblOnline_Click(sender As Object, e As EventArgs) Handles lblOnline.Click
        pctOnline_Click(Nothing, Nothing)
    End Sub

    Private Sub mnuCommonTest_Click(sender As Object, e As EventArgs) Handles mnuCommonTest.Click
        frmCommonTest.ShowDialog(Me)
        ' The online state is tested again after the test dialog closes.
        tmrOnline_Tick(Nothing, Nothing)
    End Sub

    Private Sub tmrOnline_Tick(sender As Object, e As EventArgs) Handles tmrOnline.Tick
        ' Runs the online test through pctOnline_ChangeTag.
        Dim tmpTread As New Threading.Thread(AddressOf pctOnline_ChangeTag)
        tmpTread.Start()
    End Sub

    Private Sub btnSP_Click(sender As Object, e As EventArgs) Handles btnSP.Click
        processScan()
    End Sub

    Private Sub txtSPValue_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSPValue.KeyUp
        If e.KeyCode = Keys.Enter Then
            processScan()
        End If
    End Sub

    ''' <summary>
    ''' Scan and print: the parcel data of the scanned code from the customer database
    ''' (config.ext.xml ScanAndPrintSettings; errors come through PS_ErrorMsg), checked
    ''' (FrmCheckData where needed), saved with new parcel numbers, printed, and its parcel number
    ''' written back to the customer database.
    ''' </summary>
    Private Sub processScan()
        lblSPStatus.Text = ""
        ' The scanned value is looked up together with the COD checkbox, and the box is cleared at
        ' once for the next scan. Nothing means the lookup failed, and its message has already
        ' come through ErrorOccurred.
        Dim pData As DataTypes.ParcelData = GetPrintData.GetData(txtSPValue.Text, chbSP_RegCOD.Checked)
        txtSPValue.Clear()
        If IsNothing(pData) Then Exit Sub
        Dim saved As List(Of DataTypes.ParcelData) = Nothing
        Dim errType As SavePrintData.ErrType
        ' A failed save is shown like a scan error, with the error type inserted in the message,
        ' and nothing is printed.
        If Not SavePrintData.Save(pData, False, saved, errType) Then
            PS_ErrorMsg(Nothing, New GetPrintData.ErrorOccurredEventHandler_Argument With {.Message = String.Format(GetMsg("SavePrintDataError"), errType),
                                                                                          .Type = GetPrintData.ErrorOccurredEventHandler_Argument.MessageType.Error})
            Exit Sub
        End If
        ' Only the first saved parcel's consignment is printed. The parcel number goes back to the
        ' customer database only when printing reports success.
        If PrintLabels(Nothing, New List(Of String) From {saved(0).ConsignmentID}, Nothing, Me, True) Then SaveFeedback.Save(saved(0).ConsignmentID, pData.ClientRef)
    End Sub

    Private Sub pctSendData_Click(sender As Object, e As EventArgs) Handles pctSendData.Click
    End Sub

    Private Sub mnuDeactivatePNRanges_Click(sender As Object, e As EventArgs) Handles mnuDeactivatePNRanges.Click
        Using lgn As New FrmLogin(False, True)
            If lgn.ShowDialog(Me) = DialogResult.OK Then
                ' Ranges are deleted only after an OK login with a non-empty password, which is
                ' passed on to the deletion.
                If Not String.IsNullOrEmpty(lgn.Password) Then
                    deleteParcelNumberRanges(lgn.Password)
                End If
            End If
        End Using
    End Sub

    Private Sub tmrDataImport_Tick(sender As Object, e As EventArgs) Handles tmrDataImport.Tick
        ' The import folders are also checked on a timer, besides the watcher's own events.
        FileSystemWatcher.Instance.ManualCheck()
    End Sub

    Private Sub MenuItem2_Click(sender As Object, e As EventArgs) Handles mnuSendClientEmail2.Click
        Using f As New FrmSendEmails
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub pctLogo_Click(sender As Object, e As EventArgs) Handles pctLogo.Click

    End Sub

    Private Sub tmrUpdateApp_Tick(sender As Object, e As EventArgs) Handles tmrUpdateApp.Tick
        ' With a framework older than needed, neither update checks nor the tours database update
        ' run.
        If Not DotNetVersionInfo.IsProperlyVersion Then Exit Sub
        ' Once an update is shown on the link, no further checks start, but the tours database is
        ' still updated.
        If Not lnkNewUpdate.Visible Then
            checkUpdateAsync()
        End If
        ToursUtil.This.UpdateToursDatabase_Async()
    End Sub

    Private Sub checkUpdateAsync()
        If Not DotNetVersionInfo.IsProperlyVersion Then Exit Sub
        appUpdater = New Updater
        AddHandler appUpdater.ErrorOccured, AddressOf updater_ErrorOccured
        AddHandler appUpdater.UpdateDone, AddressOf updater_UpdateDone
        AddHandler appUpdater.ForcedUpdate, AddressOf updater_ForcedUpdate

        ' The check runs asynchronously. Its outcome arrives through the three events joined
        ' above, possibly on another thread.
        appUpdater.Start_Async()

    End Sub

    Private Delegate Sub updater_UpdateDone_del(ByVal newApplicationAvailable As Boolean)
    ''' <summary>
    ''' A downloaded update is offered on lnkNewUpdate; a check from the menu also tells that there is none.
    ''' </summary>
    Private Sub updater_UpdateDone(ByVal newApplicationAvailable As Boolean)
        If Me.InvokeRequired Then
            Me.Invoke(New updater_UpdateDone_del(AddressOf updater_UpdateDone), newApplicationAvailable)
        Else
            ' The flag is cleared whatever the outcome, so only the check started from the menu
            ' reports that nothing newer was found.
            If newApplicationAvailable Then
                lnkNewUpdate.Show()
            ElseIf showInfoIfNoUpdate Then
                MsgBox(GetMsg("NoNewVersion"), MsgBoxStyle.Information)
            End If
            showInfoIfNoUpdate = False
        End If
    End Sub

    Private Delegate Sub updater_ForcedUpdate_del(ByVal reason As ForcedUpdateReason)
    ''' <summary>
    ''' A forced update starts a countdown instead of updating at once. tmrForcedUpdate ticks every
    ''' 500 ms and adds one Step until the bar is full. With the default Maximum 100 and Step 10,
    ''' that is 10 ticks, about 5 seconds. The updater can raise this from another thread, so it is
    ''' marshalled through the form: lnkNewUpdate starts hidden, without a handle of its own.
    ''' </summary>
    Private Sub updater_ForcedUpdate(reason As ForcedUpdateReason)
        If Me.InvokeRequired Then
            Me.Invoke(New updater_ForcedUpdate_del(AddressOf updater_ForcedUpdate), reason)
        Else
            pbarForcedUpdate.Visible = True
            tmrForcedUpdate.Enabled = True
        End If
    End Sub

    Private Sub tmrForcedUpdate_Tick(sender As Object, e As EventArgs) Handles tmrForcedUpdate.Tick
        ' Once the bar is full, later ticks do nothing, so the update is started only once. For
        ' example, Value 90 plus Step 10 reaches 100 and calls DoUpdate.
        If pbarForcedUpdate.Value = pbarForcedUpdate.Maximum Then Exit Sub
        pbarForcedUpdate.Value += pbarForcedUpdate.Step
        If pbarForcedUpdate.Value = pbarForcedUpdate.Maximum Then
            Updater.DoUpdate(True)
        End If
    End Sub

    Private Delegate Sub updater_ErrorOccured_del(ByVal sender As Updater, ByVal ex As Exception)
    ''' <summary>
    ''' Update errors are logged with the full exception. The message is shown on the update link,
    ''' whose click still calls DoUpdate.
    ''' </summary>
    Private Sub updater_ErrorOccured(ByVal sender As Updater, ByVal ex As Exception)
        If Me.InvokeRequired Then
            Me.Invoke(New updater_ErrorOccured_del(AddressOf updater_ErrorOccured), sender, ex)
        Else
            Log.This.LogError("LiveUpdate", ex.ToString)
            lnkNewUpdate.Text = "Unable to download update! " & ex.Message
            lnkNewUpdate.Show()
        End If
    End Sub

    Private Sub lnkNewUpdate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNewUpdate.LinkClicked
        Global.BRIRODOR.Update.Updater.DoUpdate(True)
    End Sub

    Private Sub mnuSearchForUpdate_Click(sender As Object, e As EventArgs) Handles mnuSearchForUpdate.Click
        ' Set before the check starts, so updater_UpdateDone reports a result with no new version.
        showInfoIfNoUpdate = True
        checkUpdateAsync()
    End Sub

    Private Sub mnuUpdateCOD_Click(sender As Object, e As EventArgs) Handles mnuUpdateCOD.Click
        Dim f As New frmUpdateCOD
        f.ShowDialog(Me)
    End Sub

    Private Sub MenuItem2_Click_1(sender As Object, e As EventArgs) Handles MenuItem2.Click
        ' The default page is replaced by the country page of the default country. The code is
        ' uppercased, so "hu" matches "HU", and other countries keep the default.
        Dim td As String = "http://weboffice.parcel-carrier.example/QDR"
        Select Case Countries.This.DefaultCountry.CtrCode.ToUpper
            Case "HU"
                td = "https://carrier-portal.example/HU/hu/kapcsolat/reklamacio"
            Case "SK"
                td = "https://carrier-portal.example/SK/sk/reklamacie"
            Case "HR"
                td = "https://carrier-portal.example/HR/hr/poslovni-korisnici/savjeti-za-otpremu"
            Case Else
        End Select
        LinkToClientRegion(td, "")
    End Sub

    Private Sub MenuItem9_Click(sender As Object, e As EventArgs) Handles MenuItem9.Click
        ' Same country choice as MenuItem2_Click_1, with a different default page.
        Dim td As String = "http://online.parcel-carrier.example/index.php?page=subindex.php%3Fmodule%3Duserrequests%26controller%3Dclaim%26cmd%3DformPage"
        Select Case Countries.This.DefaultCountry.CtrCode.ToUpper
            Case "HU"
                td = "https://carrier-portal.example/HU/hu/kapcsolat/reklamacio"
            Case "SK"
                td = "https://carrier-portal.example/SK/sk/reklamacie"
            Case "HR"
                td = "https://carrier-portal.example/HR/hr/poslovni-korisnici/savjeti-za-otpremu"
            Case Else
        End Select
        LinkToClientRegion(td, "")
    End Sub

    Private Sub mnuPNRangeOrder_Click(sender As Object, e As EventArgs) Handles mnuPNRangeOrder.Click
        Dim f As New frmPNRangeOrder
        f.ShowDialog(Me)
    End Sub

    Private Sub tmrCheckClient_Tick(sender As Object, e As EventArgs) Handles tmrCheckClient.Tick
        ' Only a thread in the Running state counts as busy. In any other state a new thread is
        ' made, because a Thread object cannot be started twice.
        If CCThread.ThreadState = Threading.ThreadState.Running Then
            Exit Sub
        End If
        CCThread = New Threading.Thread(AddressOf Clients.CheckDataAndLock)
        CCThread.Start()
    End Sub

    Private Sub lnkDotNetInstall_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDotNetInstall.LinkClicked
        ' Opens the framework download page, hides the link at once and calls
        ' DotNetVersionInfo.Clear.
        LinkToClientRegion("http://go.microsoft.com/fwlink/?LinkId=397707", "")
        lnkDotNetInstall.Visible = False
        DotNetVersionInfo.Clear()
    End Sub

    Private Sub MenuItem10_Click(sender As Object, e As EventArgs) Handles MenuItem10.Click
        LinkToClientRegion("http://weboffice.parcel-carrier.example/qdr/connectclient/entrycustoms?ctrcode={0}", "")
    End Sub
End Class
