' Lists the shipments that are neither printed nor deleted, one row per shipment, in a grid where
' the user can tick rows, filter them by free text and invoicing name, and then print, multiply or
' delete the ticked ones. Ticking a row locks its parcel number through ParcelLocker and unticking
' releases it, while clearing the selection, reloading without restoring the ticks and closing the
' form release every lock. FillList rebuilds the DataView from the database, updates the status
' bar counts and then reapplies the row filter. Each row carries a precomputed lowercase
' filterexpr, so the text search is a single LIKE on one column. Print actions first offer a
' print-position dialog, chosen by the layout derived from the printer settings, then call
' mdlPrint.PrintLabels and reload the list.
Imports System.ComponentModel
Imports BRIRODOR.Utility.Common

Partial Public Class FrmListForPrint2
    ''' <summary>
    ''' View of the last loaded table, which refreshFilter sets the RowFilter on; it stays Nothing
    ''' until a query succeeds.
    ''' </summary>
    Private sourceData As DataView

    ''' <summary>
    ''' Columns whose values are joined into filterexpr; set in Load before the first FillList,
    ''' because getFilterExpr reads it for every row.
    ''' </summary>
    Private filterFields As String()

    ''' <summary>
    ''' Separator between field values in filterexpr, so a search without it cannot match across two
    ''' fields: to_city "pest" and to_address "er" give "pest|er", which "ster" does not match.
    ''' </summary>
    Private queryJoinChar As String

    ''' <summary>
    ''' Cached layout, where LayoutType.None means not derived yet; setPrinter resets it so the next
    ''' read takes the new printer type.
    ''' </summary>
    Private _A4LayoutType As BRIRODOR.Print.LayoutType

    ''' <summary>
    ''' Whether selectPrintPos shows its dialog; once the user ticks DoNotShowAgain it stays False
    ''' for the rest of this form's life.
    ''' </summary>
    Private showPrintPosForm As Boolean

    ''' <summary>
    ''' Placeholder text shown in the empty search box; generateFilterQuery treats it as no search.
    ''' </summary>
    Private searchInitText As String

    Public Sub New()
        InitializeComponent()

        ' Each button and its menu item share one handler.
        AddHandler btnDeleteLabels.Click, AddressOf btnDeleteLabels_Click
        AddHandler mnuDeleteLabels.Click, AddressOf btnDeleteLabels_Click
        AddHandler btnMultiple.Click, AddressOf btnMultiple_Click
        AddHandler mnuMultiple.Click, AddressOf btnMultiple_Click
        AddHandler btnSelectX.Click, AddressOf btnSelectX_Click
        AddHandler mnuSelectX.Click, AddressOf btnSelectX_Click
    End Sub

    ''' <summary>
    ''' The search box, the print position dialog (PrinterSettings/@SelectPrintPos "0" hides it)
    ''' and the list. An empty ToolStripTextBox gets no width under Mono, hence its minimum size.
    ''' </summary>
    Private Sub FrmListForPrint2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtFilter.Control.MinimumSize = New Size(150, 0)
        dgvList.AutoGenerateColumns = False
        filterFields = {"firstpnr", "from_name", "to_name", "to_matchcode", "to_zip", "to_city", "to_address", "codref", "clientref", "info"}
        queryJoinChar = "|"
        searchInitText = GetMsg("SearchInitText")
        ' A missing attribute defaults to "1", so the dialog is shown unless the setting is
        ' exactly "0".
        showPrintPosForm = GetXmlAttr("PrinterSettings", "SelectPrintPos", "", "1") <> "0"
        ' The combo must be filled before FillList, because the first refreshFilter reads its
        ' visibility and selection.
        initFiltering()
        ' False: there are no ticks to restore on the first load, and every lock is released.
        FillList(False)
    End Sub

    ''' <summary>
    ''' Reloads the list for callers outside this form, keeping the ticks and the sort.
    ''' </summary>
    Public Sub UpdateList()
        FillList(True)
    End Sub

    Private Sub FrmListForPrint2_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Releases every lock this form holds before the owner is used again.
        ParcelLocker.UnlockAll()
        EnableCtrls(Owner, True)

        ' The owner must be a frmMain, or this conversion fails.
        Dim mainForm As frmMain = Owner

        mainForm.pctWarning.Visible = DataSendingNeeded()
    End Sub

    Private Sub initFiltering()
        populateSendersCombo()

        ' True puts the placeholder into the still empty search box.
        setDefaultSearchText(True)
    End Sub

    ''' <summary>
    ''' The invoicing (client) names of the parcel-number ranges; the first, empty item shows all.
    ''' The box is shown only when there is more than one name.
    ''' </summary>
    Private Sub populateSendersCombo()
        ' Names are deduplicated and sorted, and ranges with an empty clientname are left out.
        Dim dt As DataTable = dbQuery("SELECT DISTINCT clientname FROM pnrange WHERE clientname<>'' ORDER BY clientname")
        cmbInvoicing.Items.Clear()
        cmbInvoicing.Items.Add("")
        If Not IsNothing(dt) Then cmbInvoicing.Items.AddRange(dt.Rows.Cast(Of DataRow).Select(Function(r) r(0)).ToArray)
        cmbInvoicing.SelectedIndex = 0
        ' More than two items means the empty item plus at least two names; a single name would
        ' make the filter pointless.
        cmbInvoicing.Visible = cmbInvoicing.Items.Count > 2
    End Sub

    ''' <summary>
    ''' The live shipments not printed yet, one row per shipment (its first parcel), with the
    ''' grid's columns and filterexpr for the search; only the shipment firstPnr when given.
    ''' </summary>
    Private Function getSourceData(firstPnr As String) As DataView
        ' One WHERE clause serves both queries, so services are read for exactly the listed
        ' shipments; the ? is bound to firstPnr only when it is given.
        Dim where As String = " WHERE p.parcelnr=p.firstpnr AND (p.printed IS NULL OR p.printed='') AND (p.deleted IS NULL OR p.deleted='')" & If(IsNothing(firstPnr), "", " AND p.firstpnr=?")
        Dim prms As Object() = If(IsNothing(firstPnr), {}, {firstPnr})
        ' The aliased columns imported1, cod1 and weight1 are mapped back to their table names by
        ' getPrintingSortInfo; MAX yields one clname when several ranges share a clientnr.
        Dim dt As DataTable = dbQuery("SELECT p.firstpnr, p.imported AS imported1, p.from_name, p.to_name, p.to_matchcode, p.to_zip, p.to_city, p.to_address, " &
            "p.to_country, p.pcount, p.cod AS cod1, p.codref, p.clientref, p.weight AS weight1, p.info, " &
            "(SELECT MAX(r.clientname) FROM pnrange r WHERE r.clientnr=p.clientnr) AS clname FROM parcels p" & where, prms)
        ' On a failed query the grid gets no DataSource, and every action that checks for one does
        ' nothing.
        If IsNothing(dt) Then Return Nothing
        Dim svcs As SafeDictionary(Of String, String) = GetListOfServices(dbQuery("SELECT p.firstpnr, s.serviceid, s.info FROM services s JOIN parcels p ON p.parcelnr=s.parcelnr" & where, prms))
        ' sel starts False on every row, so a reload drops all ticks unless fillList_Safe restores
        ' them afterwards.
        dt.Columns.Add("sel", GetType(Boolean))
        dt.Columns.Add("svc")
        dt.Columns.Add("filterexpr")
        For Each r As DataRow In dt.Rows
            r("sel") = False
            r("svc") = svcs(Convert.ToString(r("firstpnr")))
            r("filterexpr") = getFilterExpr(r)
        Next
        ' The new view replaces the old one, so its RowFilter is empty until refreshFilter runs
        ' again.
        sourceData = dt.DefaultView
        Return sourceData
    End Function

    ''' <summary>
    ''' Lets fillList_Safe re-run itself on the grid's thread.
    ''' </summary>
    Private Delegate Sub fillList_Del(restoreSelection As Boolean)

    Public Sub FillList(restoreSelection As Boolean)
        ' Order matters: new data first, then the counts, then the filter on the new view.
        fillList_Safe(restoreSelection)

        refreshCount()

        refreshFilter()
    End Sub

    Private Sub fillList_Safe(restoreSelection As Boolean)
        If dgvList.InvokeRequired Then
            Invoke(New fillList_Del(AddressOf fillList_Safe), restoreSelection)
            Exit Sub
        End If

        ' The ticks are read before the DataSource is replaced, because the new table has every
        ' sel False.
        Dim selectedIds As List(Of String) = getSelectedItems()

        ' The sort is captured here, because assigning a new DataSource drops it.
        Dim sortOrder As SortOrder = dgvList.SortOrder
        Dim sortColumn As DataGridViewColumn = dgvList.SortedColumn

        dgvList.DataSource = getSourceData(Nothing)

        If restoreSelection Then
            ' Ticks are matched by firstpnr, so shipments no longer listed silently leave the
            ' selection.
            selectItems(selectedIds)

            If Not IsNothing(sortColumn) Then
                dgvList.Sort(sortColumn, IIf(sortOrder = SortOrder.Descending, ListSortDirection.Descending, ListSortDirection.Ascending))
            End If
        Else
            ' No ticks survive a reload without restore, so every lock is released to match.
            ParcelLocker.UnlockAll()
        End If
    End Sub

    ''' <summary>
    ''' Cell 1 holds firstpnr; with selectAll every row the grid shows is returned, and rows hidden
    ''' by the RowFilter are not among them.
    ''' </summary>
    Private Function getSelectedItems(Optional selectAll As Boolean = False) As List(Of String)
        If IsNothing(dgvList.DataSource) Then
            Return New List(Of String)
        End If

        Return (From r As DataGridViewRow In dgvList.Rows Where selectAll OrElse rowIsSelected(r)).Select(Function(r) Convert.ToString(r.Cells(1).Value)).ToList
    End Function

    Private Sub selectItems(pclIds As List(Of String))
        If IsNothing(pclIds) Then
            Exit Sub
        End If

        If IsNothing(dgvList.DataSource) Then
            Exit Sub
        End If

        For i As Integer = 0 To dgvList.Rows.Count - 1
            If pclIds.Contains(dgvList.Rows(i).Cells(1).Value) Then
                ' The value 1 is stored in the Boolean sel column as True.
                dgvList.Rows(i).Cells(0).Value = 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each field is trimmed, lowercased and passed through RemoveDiacritics, and empty values are
    ''' dropped: from_name " Smith Ltd " and to_city "Leeds" with all others empty give "smith
    ''' ltd|leeds", not a run of empty separators.
    ''' </summary>
    Private Function getFilterExpr(r As DataRow) As String
        Return String.Join(queryJoinChar, (From item In filterFields
                                           Select RemoveDiacritics(Convert.ToString(r(item)).Trim.ToLower)).Where(Function(item) item.Length > 0).ToArray)

    End Function

    ''' <summary>
    ''' The number of listed and of ticked shipments in the status bar.
    ''' </summary>
    Private Sub refreshCount()
        ' Counts the rows the grid currently holds, and the ticked ones among them.
        refreshPanel_Safe(pnlInfo, String.Format(GetMsg("FoundItems"), dgvList.Rows.Count))
        refreshPanel_Safe(pnlSelected, String.Format(GetMsg("SelectedItems"), getSelectedItems().Count))
    End Sub

    Private Delegate Sub refreshPanel_Del(sBarPanel As StatusBarPanel, expression As String)

    Private Sub refreshPanel_Safe(sBarPanel As StatusBarPanel, expression As String)
        ' The panel's parent is the status bar; a call from another thread is re-run on the form's
        ' thread.
        If sBarPanel.Parent.InvokeRequired Then
            Invoke(New refreshPanel_Del(AddressOf refreshPanel_Safe), sBarPanel, expression)
            Exit Sub
        End If

        sBarPanel.Text = expression
    End Sub

    ''' <summary>
    ''' The sel cell can be DBNull, which must be checked before it is read as a tick. It holds a
    ''' Boolean: Mono's check box cells show and toggle only those.
    ''' </summary>
    Private Function rowIsSelected(r As DataGridViewRow) As Boolean
        Return r.Cells(0).Value IsNot DBNull.Value AndAlso CBool(r.Cells(0).Value)
    End Function

    ''' <summary>
    ''' The list is reloaded with the ticks kept, whatever the dialog's result.
    ''' </summary>
    Private Sub mnuAddLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddLabel.Click, mnuAddLabel.Click
        Using frm As New frmCreate With {.Tag = "New"}
            Call frm.ShowDialog(Me)

            FillList(True)
        End Using
    End Sub

    Private Sub btnImportLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportLabels.Click, mnuImportLabels.Click
        Using frmData As New frmDataImport
            frmData.ShowDialog(Me)
        End Using

        FillList(True)
    End Sub

    Private Sub dgvList_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvList.CellContentClick
        ' Only clicks in the tick column are handled.
        If e.ColumnIndex <> 0 Then Exit Sub

        ' Commits the check box edit, so Value below is the new state.
        dgvList.EndEdit()

        Dim curValue As Object = dgvList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        Dim pclId As String = dgvList.Rows(e.RowIndex).Cells(1).Value

        If curValue IsNot DBNull.Value AndAlso CBool(curValue) Then
            ' If the parcel is already locked elsewhere the tick is undone and the count stays as
            ' it was.
            If Not ParcelLocker.LockPclid(dgvList.Rows(e.RowIndex).Cells(1).Value) Then
                dgvList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                refreshCount()
            End If
        Else
            ParcelLocker.Unlock(pclId)

            refreshCount()
        End If

        ' Shows the current locks after every change.
        ParcelLocker.ShowLockedParcels()
    End Sub

    ''' <summary>
    ''' Ticks (and locks) the first N rows, N asked for.
    ''' </summary>
    Private Sub btnSelectX_Click(sender As Object, e As EventArgs)
        If IsNothing(dgvList.DataSource) Then Exit Sub
        ' Val yields 0 for non-numeric input, so the loop runs no times; N = 5 with 3 rows ticks
        ' at most 3.
        Dim n As Integer = Val(GetInputVal(GetMsg("HowMuchLabelSelect"), Me))
        dgvList.EndEdit()
        For i As Integer = 0 To Math.Min(n, dgvList.Rows.Count) - 1
            ' Ticked rows are skipped, so their locks are not requested twice; rows whose lock
            ' fails stay unticked, so fewer than N rows may end up ticked.
            If Not rowIsSelected(dgvList.Rows(i)) AndAlso ParcelLocker.LockPclid(dgvList.Rows(i).Cells(1).Value) Then dgvList.Rows(i).Cells(0).Value = 1
        Next
        refreshCount()
        ParcelLocker.ShowLockedParcels()
    End Sub

    ''' <summary>
    ''' Deletes the ticked shipments, after a confirmation, and frees their parcel numbers.
    ''' </summary>
    Private Sub btnDeleteLabels_Click(sender As Object, e As EventArgs)
        If IsNothing(dgvList.DataSource) Then Exit Sub
        dgvList.EndEdit()
        Dim pclIds As List(Of String) = getSelectedItems()
        ' Nothing is asked when no row is ticked.
        If pclIds.Count = 0 OrElse MessageBox.Show(Me, String.Format(GetMsg("DeleteSelectedLabels"), pclIds.Count), GetMsg("DeleteConf"),
                                                   MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.Yes Then Exit Sub
        For Each pclId As String In pclIds
            DeleteAndFreeParcelNr(pclId, "", "FrmListForPrint2")
        Next
        ' False drops the ticks and releases every lock after the deletion.
        FillList(False)
    End Sub

    Private Sub btnClearSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSelection.Click, mnuClearSelection.Click
        If IsNothing(dgvList.DataSource) Then
            Exit Sub
        End If

        dgvList.EndEdit()

        For i As Integer = 0 To dgvList.Rows.Count - 1
            dgvList.Rows(i).Cells(0).Value = 0
        Next

        refreshCount()

        ' Locks are released only after all visible ticks are cleared.
        ParcelLocker.UnlockAll()
    End Sub


    ''' <summary>
    ''' Lets refreshFilter re-run itself on the grid's thread.
    ''' </summary>
    Private Delegate Sub refreshFilter_Del()

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click, mnuSelectAll.Click
        If IsNothing(dgvList.DataSource) Then
            Exit Sub
        End If

        dgvList.EndEdit()

        For i As Integer = 0 To dgvList.Rows.Count - 1
            ' Only rows not yet ticked are locked; a failed lock leaves the row unticked.
            If dgvList.Rows(i).Cells(0).Value Is DBNull.Value OrElse Not CBool(dgvList.Rows(i).Cells(0).Value) Then
                If ParcelLocker.LockPclid(dgvList.Rows(i).Cells(1).Value) Then
                    dgvList.Rows(i).Cells(0).Value = 1
                End If
            End If
        Next

        refreshCount()

        ParcelLocker.ShowLockedParcels()
    End Sub

    Private Sub btnRevertSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRevertSelection.Click, mnuRevertSelection.Click
        If IsNothing(dgvList.DataSource) Then
            Exit Sub
        End If

        dgvList.EndEdit()

        For i As Integer = 0 To dgvList.Rows.Count - 1
            ' Swaps each visible row: ticked ones are unticked and unlocked, the others are ticked
            ' only if their lock succeeds.
            If dgvList.Rows(i).Cells(0).Value IsNot DBNull.Value AndAlso CBool(dgvList.Rows(i).Cells(0).Value) Then
                dgvList.Rows(i).Cells(0).Value = 0
                ParcelLocker.Unlock(dgvList.Rows(i).Cells(1).Value)
            Else
                If ParcelLocker.LockPclid(dgvList.Rows(i).Cells(1).Value) Then
                    dgvList.Rows(i).Cells(0).Value = 1
                End If
            End If
        Next

        refreshCount()

        ParcelLocker.ShowLockedParcels()
    End Sub

    Private Sub btnPrintSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintSelected.Click, mnuPrintSelected.Click
        printSelectedLabels(False)
    End Sub

    Private Sub btnPrintAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintAll.Click, mnuPrintAll.Click
        printSelectedLabels(True)
    End Sub

    Private Sub printSelectedLabels(printAll As Boolean)
        If IsNothing(dgvList.DataSource) Then
            Exit Sub
        End If

        dgvList.EndEdit()

        ' The position dialog comes before the ids are gathered, so it appears even when nothing
        ' turns out to be printable.
        selectPrintPos()

        ' printAll takes every visible row whether it is ticked or not.
        Dim pclIds As List(Of String) = getSelectedItems(printAll)

        If pclIds.Count = 0 Then Exit Sub

        ' The form is disabled while PrintLabels runs.
        Enabled = False

        mdlPrint.PrintLabels(Nothing, pclIds, Nothing, Me, True, getPrintingSortInfo(), True)

        Enabled = True

        ' Printed shipments no longer match the query's WHERE clause, so they leave the list.
        FillList(False)
    End Sub

    Private ReadOnly Property A4LayoutType As BRIRODOR.Print.LayoutType
        Get
            ' Derived once from the printer type, then cached until setPrinter resets it.
            If _A4LayoutType = Print.LayoutType.None Then
                Dim printerType As String = GetXmlAttr("PrinterSettings", "Type", "", "").ToLower

                ' "print_a.xml" maps to A4; "print_k.xml", "print_b.xml" and "print_borbis.xml"
                ' map to A4_K; any other value maps to CSVOnly.
                If printerType = "print_a.xml" Then
                    _A4LayoutType = Print.LayoutType.A4
                ElseIf printerType = "print_k.xml" Then
                    _A4LayoutType = Print.LayoutType.A4_K
                ElseIf printerType = "print_b.xml" Then
                    _A4LayoutType = Print.LayoutType.A4_K
                ElseIf printerType = "print_borbis.xml" Then
                    _A4LayoutType = Print.LayoutType.A4_K
                Else
                    _A4LayoutType = Print.LayoutType.CSVOnly
                End If
            End If

            Return _A4LayoutType
        End Get
    End Property

    Private Sub selectPrintPos()
        ' A CSVOnly layout has no position to pick, so no dialog is shown.
        If A4LayoutType = Print.LayoutType.CSVOnly OrElse Not showPrintPosForm Then
            Exit Sub
        End If

        Using frmPos As New Print.FrmSelectPrintPos(A4LayoutType)
            Dim dlgResult As DialogResult = frmPos.ShowDialog(Me)

            ' On Cancel both the start position and the show-again setting stay unchanged.
            If dlgResult = Windows.Forms.DialogResult.OK Then
                showPrintPosForm = Not frmPos.DoNotShowAgain
                mdlPrint.A4InitPos = frmPos.PrintPosition
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Prints N labels of each ticked shipment, N asked for: the shipment and N - 1 copies of it
    ''' with new parcel numbers (duplicateParcel).
    ''' </summary>
    Private Sub btnMultiple_Click(sender As Object, e As EventArgs)
        If IsNothing(dgvList.DataSource) Then Exit Sub
        dgvList.EndEdit()
        Dim pclIds As List(Of String) = getSelectedItems()
        If pclIds.Count = 0 Then Exit Sub
        Dim n As Integer = Val(GetInputVal(GetMsg("HowManyCopies"), Me))
        If n < 1 Then Exit Sub
        ' One ? per shipment, so two ticked ids give "IN (?,?)"; every parcel of those shipments
        ' is read, not only the first.
        Dim parcels As DataTable = dbQuery("SELECT parcelnr FROM parcels WHERE firstpnr IN (" & String.Join(",", pclIds.Select(Function(p) "?")) & ") ORDER BY parcelnr", pclIds.ToArray)
        If IsNothing(parcels) Then Exit Sub
        Dim originals As List(Of String) = parcels.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList
        Dim toPrint As New List(Of String)(originals)
        ' Runs N - 1 times, each time copying the originals rather than the previous copies: N = 3
        ' adds two rounds of copies.
        For i As Integer = 2 To n
            Dim copies As List(Of String) = Nothing
            ' When duplicating fails the loop stops, and the parcels gathered so far are still
            ' printed.
            If Not duplicateParcel(originals, False, copies) Then Exit For
            toPrint.AddRange(copies)
        Next
        selectPrintPos()
        Enabled = False
        ' Parcel numbers go in the third argument here, whereas printSelectedLabels passes
        ' firstpnr values in the second.
        mdlPrint.PrintLabels(Nothing, Nothing, toPrint, Me, True, Nothing, True)
        Enabled = True
        FillList(False)
    End Sub

    Private Sub btnReprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReprint.Click, mnuReprint.Click
        selectPrintPos()

        RePrintParcel(Me, True)
    End Sub

    Private Sub btnScanClientRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScanClientRef.Click, mnuScanClientRef.Click
        Using frm As New frmScanAndPrint
            Call frm.ShowDialog(Me)
        End Using

        FillList(False)
    End Sub

    Private Sub btnPrinterSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrinterSettings.Click, mnuPrinterSettings.Click
        setPrinter()
    End Sub

    ''' <summary>
    ''' The printer settings and test page, as in the main menu; the layout may change with them.
    ''' </summary>
    Private Sub setPrinter()
        Using frm As New frmPrintingTestPage
            frm.ShowDialog(Me)
        End Using
        ' Resetting the cache makes A4LayoutType read the printer type again next time.
        _A4LayoutType = Print.LayoutType.None
    End Sub

    Private Sub SBar1_PanelClick(ByVal sender As Object, ByVal e As System.Windows.Forms.StatusBarPanelClickEventArgs) Handles SBar1.PanelClick
        setPrinter()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ShowHelp("#_3.8_Nyomtatás_címkelistából_+_impor")
    End Sub

    Private Sub dgvList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvList.CellDoubleClick
        ' Index -1 is the row header column, and a row index of -1 is the header row.
        If IsNothing(dgvList.DataSource) OrElse e.ColumnIndex = -1 Then Exit Sub

        If e.RowIndex = -1 Then Exit Sub

        ' The Tag "Edit-" plus the shipment's firstpnr opens frmCreate on that shipment; it is
        ' shown modeless, and this form is disabled but not re-enabled here.
        Dim pcformCreate As New frmCreate With {.Tag = "Edit-" & dgvList.Rows(e.RowIndex).Cells(1).Value, .Owner = Me}

        pcformCreate.Show()

        Enabled = False
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged
        refreshFilter()
    End Sub

    Private Sub refreshFilter()
        If dgvList.InvokeRequired Then
            Invoke(New refreshFilter_Del(AddressOf refreshFilter))
            Exit Sub
        End If

        If Not IsNothing(sourceData) Then
            ' Nothing clears the filter and shows every loaded row.
            sourceData.RowFilter = generateFilterQuery(txtFilter.Text)
        End If
    End Sub

    Private Function generateFilterQuery(expression As String) As String
        Dim filterCond As New List(Of String)

        ' The placeholder counts as an empty search.
        If expression.Length > 0 AndAlso expression <> searchInitText Then
            ' The text is lowercased and passed through RemoveDiacritics like filterexpr, its
            ' wildcards are bracketed, then its quotes are doubled: "50%" gives filterexpr like
            ' '%50[%]%'.
            filterCond.Add(String.Format("filterexpr like '%{0}%'", escapeLikeValue(RemoveDiacritics(expression.ToLower)).Replace("'", "''")))
        End If

        ' A hidden combo adds no condition, and neither does the empty first item.
        If cmbInvoicing.Visible AndAlso cmbInvoicing.SelectedIndex > 0 Then
            filterCond.Add(String.Format("clname='{0}'", Convert.ToString(cmbInvoicing.SelectedItem).Replace("'", "''")))
        End If

        If filterCond.Count > 0 Then
            Return String.Join(" AND ", filterCond.ToArray)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Wraps [, ], * and % in brackets so the DataView LIKE treats them as literal characters:
    ''' "a*b" becomes "a[*]b".
    ''' </summary>
    Private Function escapeLikeValue(value As String) As String
        Dim sb As New System.Text.StringBuilder

        For Each c As Char In value
            If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                sb.Append("[").Append(c).Append("]")
            Else
                sb.Append(c)
            End If
        Next

        Return sb.ToString
    End Function

    Private Sub txtFilter_Leave(sender As Object, e As EventArgs) Handles txtFilter.Leave
        setDefaultSearchText(True)
    End Sub

    Private Sub setDefaultSearchText(setDefault As Boolean)
        If setDefault Then
            ' Only an empty box gets the placeholder, so typed text survives leaving the box.
            If txtFilter.Text.Length = 0 Then
                txtFilter.Text = searchInitText
                txtFilter.Font = New Font(txtFilter.Font, FontStyle.Italic)
                txtFilter.ForeColor = Color.LightGray
            End If
        Else
            ' Only the placeholder is cleared on entry, and any real search text is kept.
            If txtFilter.Text = searchInitText Then
                txtFilter.Text = ""
                txtFilter.ForeColor = Color.Black
                txtFilter.Font = New Font(txtFilter.Font, FontStyle.Regular)
            End If
        End If
    End Sub

    Private Sub txtFilter_Enter(sender As Object, e As EventArgs) Handles txtFilter.Enter
        setDefaultSearchText(False)
    End Sub

    Private Sub cmbInvoicing_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbInvoicing.SelectedIndexChanged
        refreshFilter()
    End Sub

    Private Sub mnuSelectX_Click(sender As Object, e As EventArgs) Handles mnuSelectX.Click

    End Sub

    Private Sub txtFilter_Click(sender As Object, e As EventArgs) Handles txtFilter.Click

    End Sub

    Private Function getPrintingSortInfo() As String
        Dim result As String = Nothing

        If Not IsNothing(dgvList.SortedColumn) Then
            result = dgvList.SortedColumn.DataPropertyName.ToLower

            Select Case result
                ' Computed columns have no counterpart in the parcels table, so these columns,
                ' like info, fall back to firstpnr.
                Case "sel", "clname", "svc", "info"
                    result = Nothing
                Case "imported1"
                    result = "imported"
                Case "cod1"
                    result = "cod"
                Case "weight1"
                    result = "weight"
            End Select
        End If

        If IsNothing(result) Then
            result = "firstpnr"
        End If

        ' A descending sort on cod1 gives "cod DESC"; no sort gives "firstpnr " with an empty
        ' direction.
        Return String.Format("{0} {1}", result, If(dgvList.SortOrder = SortOrder.Descending, "DESC", ""))
    End Function
End Class
