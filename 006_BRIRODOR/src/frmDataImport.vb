' Runs a step-by-step wizard that imports either parcel records or client addresses. The source
' can be a delimited text file, a watched folder of such files, a fixed-width text file, or a
' table of an ODBC database. The opener's Tag, read on Load, sets CDI, and CDI picks the step
' list, the mapping panels and the settings group. showStep shows one panel per StepID, and
' stepReady decides whether Next is enabled. btnNext_Click does the work of the step being left
' before it moves on: loading a saved setting, reading the source, building the records, or
' importing. ActStep, selFile, fixedCols and loadedSett are shared across the steps, so earlier
' steps fill in what later ones rely on.
Option Strict Off
Option Explicit On

Imports CS_Common.Utils
Imports CS_Common.dataimport
Imports CS_Common.sendingProps
Imports System.Data.Odbc
Imports VB_Common.ImportLib

Partial Public Class frmDataImport
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ppdLabelList As PrintPreviewDialog
    Friend WithEvents pdocLL As Drawing.Printing.PrintDocument
    Friend WithEvents dlgPrint As PrintDialog
    Friend WithEvents btnCancel As RoundedButton
    Friend WithEvents btnNext As RoundedButton
    Friend WithEvents btnPrev As RoundedButton
    Friend WithEvents lblInfo As Label
    Friend WithEvents pnlIntro As Panel
    Friend WithEvents lblSavedSettings As Label
    Friend WithEvents lstSettings As ListBox
    Friend WithEvents pnlType As Panel
    Friend WithEvents lblType As Label
    Friend WithEvents cmbType As ComboBox
    Friend WithEvents lblTable As Label
    Friend WithEvents lblNr3 As Label
    Friend WithEvents cmbTable As ComboBox
    Friend WithEvents lblUser As Label
    Friend WithEvents lblPassword As Label
    Friend WithEvents txtUser As TextBox
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents btnConnect As RoundedButton
    Friend WithEvents pnlSender As Panel
    Friend WithEvents lblSMatchCode As Label
    Friend WithEvents cmbSContact As ComboBox
    Friend WithEvents lblSContact As Label
    Friend WithEvents cmbSCountry As ComboBox
    Friend WithEvents lblSCountry As Label
    Friend WithEvents cmbSZip As ComboBox
    Friend WithEvents lblSZip As Label
    Friend WithEvents cmbSCity As ComboBox
    Friend WithEvents lblSCity As Label
    Friend WithEvents cmbSAddress As ComboBox
    Friend WithEvents lblSAddress As Label
    Friend WithEvents cmbSName As ComboBox
    Friend WithEvents lblSName As Label
    Friend WithEvents btnSFromClientDB As RoundedButton
    Friend WithEvents cmbSMatchCode As ComboBox
    Friend WithEvents pnlProcess As Panel
    Friend WithEvents pnlProcIn As Panel
    Friend WithEvents grpSender As GroupBox
    Friend WithEvents grpParcel As GroupBox
    Friend WithEvents lblPCodRef As Label
    Friend WithEvents lblPClientRef As Label
    Friend WithEvents lblPCod As Label
    Friend WithEvents lblPWeight As Label
    Friend WithEvents lblPContent As Label
    Friend WithEvents grpConsig As GroupBox
    Friend WithEvents txtPCContact As TextBox
    Friend WithEvents txtPCCountry As TextBox
    Friend WithEvents txtPCZip As TextBox
    Friend WithEvents txtPCCity As TextBox
    Friend WithEvents txtPCAddress As TextBox
    Friend WithEvents txtPCName As TextBox
    Friend WithEvents txtPCMatchCode As TextBox
    Friend WithEvents lblPCMatchCode As Label
    Friend WithEvents lblPCContact As Label
    Friend WithEvents lblPCCountry As Label
    Friend WithEvents lblPCZip As Label
    Friend WithEvents lblPCCity As Label
    Friend WithEvents lblPCAddress As Label
    Friend WithEvents lblPCName As Label
    Friend WithEvents txtPClientRef As TextBox
    Friend WithEvents txtPCodRef As TextBox
    Friend WithEvents txtPCod As TextBox
    Friend WithEvents txtPWeight As TextBox

    ''' <summary>
    ''' The step now shown, set only by showStep. The Next and Prev buttons find it in stepOrder to
    ''' move on or back.
    ''' </summary>
    Private ActStep As StepID
    ''' <summary>
    ''' The records built for the check step. btnSkip removes entries but always leaves at least
    ''' one.
    ''' </summary>
    Private PDatas() As ParcelData
    Private CDatas() As ClientData
    ''' <summary>
    ''' True when the opener's Tag is "CDI". It is set first on Load, because wType, stepOrder and
    ''' mapCombos all depend on it.
    ''' </summary>
    Private CDI As Boolean
    Private OKFiles As String
    ''' <summary>
    ''' The name of the setting selected in lstSettings, or "" when none is selected. Saving under a
    ''' new name replaces it, so the next save offers that name.
    ''' </summary>
    Private loadedSettings As String
    ''' <summary>
    ''' The path of the sample or source file. stepReady and showTypePanels require it to exist
    ''' before the file step can finish or the sample panels appear.
    ''' </summary>
    Private selFile As String


    Private sampleText() As String
    ''' <summary>
    ''' Always one more than the number of boundaries: 2 boundaries cut each line into 3 ranges.
    ''' </summary>
    Private fixedRangesCount As Integer

    Private origLeft As Integer
    ''' <summary>
    ''' The preview window is closed whenever a step other than Type is shown.
    ''' </summary>
    Private previewFrm As frmTxtPreview

    ''' <summary>
    ''' The wizard's steps, in the order of their panels (stepPanels).
    ''' </summary>
    Private Enum StepID
        Intro
        Type
        Sender
        Consig
        Parcel
        Process
        ClientData
        ClientDataCtrl
        Finish
    End Enum

    ''' <summary>
    ''' The rows read from the source; the mapping combos offer its columns.
    ''' </summary>
    Private srcData As DataTable
    ''' <summary>
    ''' The column boundaries of a fixed-width file (character positions), clicked on its sample.
    ''' </summary>
    Private fixedCols As New List(Of Integer)
    ''' <summary>
    ''' The saved setting chosen on the first step; Nothing for a new one.
    ''' </summary>
    Private loadedSett As PclImportData
    ''' <summary>
    ''' The designer's caption of Next, kept on Load so it can come back after the caption was
    ''' switched to "ImportStart".
    ''' </summary>
    Private nextText As String

    ''' <summary>
    ''' The order must match the StepID values, because showStep and stepReady index this array by
    ''' the enum: StepID.Process is 5, which gives pnlProcess.
    ''' </summary>
    Private Function stepPanels() As Panel()
        Return {pnlIntro, pnlType, pnlSender, pnlConsig, pnlParcel, pnlProcess, pnlClientData, pnlClientDataCtrl, pnlFinish}
    End Function

    ''' <summary>
    ''' Parcels (PDI) are mapped by sender, consignee and parcel, and checked record by record;
    ''' client data (CDI, when the opener's Tag is "CDI") by one address.
    ''' </summary>
    Private Function stepOrder() As StepID()
        ' Each list begins with Intro and ends with Finish. Finish returns from btnNext_Click
        ' before advancing, so the +1 there never runs past the end.
        If CDI Then Return {StepID.Intro, StepID.Type, StepID.ClientData, StepID.ClientDataCtrl, StepID.Finish}
        Return {StepID.Intro, StepID.Type, StepID.Sender, StepID.Consig, StepID.Parcel, StepID.Process, StepID.Finish}
    End Function

    Private Function wType() As String
        ' Names the settings group for listing, loading and saving, so parcel and client settings
        ' stay apart.
        Return If(CDI, "CDI", "PDI")
    End Function

    ''' <summary>
    ''' TXT delimited text, DB a table of an ODBC database, FIX fixed-width text (cmbType's items).
    ''' </summary>
    Private Function typeCode() As String
        ' Math.Max turns "no selection" (-1) into index 0, so an unset combo counts as TXT.
        Return {"TXT", "DB", "FIX"}(Math.Max(cmbType.SelectedIndex, 0))
    End Function

    ''' <summary>
    ''' The combos of an address field each that must not stay empty.
    ''' </summary>
    Private Function reqCombos() As ComboBox()
        ' Combos of both import kinds are listed together. Callers filter by Parent, so only the
        ' combos on the panel being checked or painted count.
        Return {cmbSName, cmbSAddress, cmbSCity, cmbSZip, cmbSCountry, cmbCName, cmbCAddress, cmbCCity, cmbCZip, cmbCCountry, cmbName, cmbAddress, cmbCity, cmbZip, cmbCountry}
    End Function

    ''' <summary>
    ''' The combos that map a field each: a column of the source, or any other text as fixed text.
    ''' </summary>
    Private Function mapCombos() As ComboBox()
        ' Control.Controls holds only direct children, so only combos placed straight on these
        ' panels are mapped.
        Return If(CDI, {pnlClientData}, {pnlSender, pnlConsig, pnlParcel}).SelectMany(Function(p) p.Controls.OfType(Of ComboBox)).ToArray
    End Function

    ''' <summary>
    ''' Shows one step: its panel, the Prev/Skip/range controls and the Next caption. On Finish it
    ''' also sets which after-import options apply.
    ''' </summary>
    Private Sub showStep(s As StepID)
        ActStep = s
        Dim pnls As Panel() = stepPanels()
        For i = 0 To pnls.Length - 1
            ' Compares the panel index with the enum value, which depends on stepPanels keeping
            ' StepID order.
            pnls(i).Visible = (i = s)
        Next
        btnPrev.Enabled = s <> StepID.Intro
        ' The preview belongs to the Type step only. The ?. operator covers a preview that was
        ' never opened.
        If s <> StepID.Type Then previewFrm?.Close()
        btnSkip.Visible = s = StepID.Process OrElse s = StepID.ClientDataCtrl
        NumericUpDown1.Visible = btnSkip.Visible
        NumericUpDown2.Visible = btnSkip.Visible
        ' Next reads "ImportStart" when pressing it will import: on Finish, or on Intro with quick
        ' import checked.
        btnNext.Text = If(s = StepID.Finish OrElse (s = StepID.Intro AndAlso chbQImport.Checked), GetMsg("ImportStart"), nextText)
        If s = StepID.Finish Then
            ' Deleting or moving the source after import applies only to files, not database
            ' tables. Settings cannot be saved for fixed-width files.
            chbDelete.Enabled = typeCode() <> "DB"
            chbMove.Enabled = chbDelete.Enabled
            lblSaveSettings.Enabled = typeCode() <> "FIX"
            chbPrintAfterImport.Enabled = Not CDI
            ' Called directly so the folder controls follow the Enabled states just set.
            chbMove_CheckedChanged(Nothing, Nothing)
        End If
        ' Runs after the panels change, so Next reflects the readiness of the new step rather than
        ' the old one.
        refreshButtons()
    End Sub

    ''' <summary>
    ''' Decides whether Next is enabled. Intro, Process and ClientDataCtrl are not listed and always
    ''' pass.
    ''' </summary>
    Private Function stepReady() As Boolean
        Select Case ActStep
            Case StepID.Type
                ' A database source needs only a table chosen, because connecting filled cmbTable.
                If typeCode() = "DB" Then Return cmbTable.SelectedIndex >= 0
                ' A watched folder needs an existing folder and a non-empty pattern.
                If radTypeTXTA.Checked AndAlso (Not IO.Directory.Exists(txtAutoImportFolder.Text) OrElse txtAutoImportPattern.Text = "") Then Return False
                ' A file source needs an existing file. Fixed-width also needs at least one
                ' clicked boundary, so a single whole-line column cannot pass.
                Return IO.File.Exists(selFile) AndAlso (typeCode() = "TXT" OrElse fixedCols.Count > 0)
            Case StepID.Sender, StepID.Consig, StepID.ClientData
                ' Only required combos on the current panel must hold non-blank text. On the
                ' Sender step, for example, an empty cmbCName does not block Next.
                Return reqCombos().All(Function(c) c.Parent IsNot stepPanels()(ActStep) OrElse c.Text.Trim <> "")
            Case StepID.Parcel
                Return cmbClientNr.Text <> ""
            Case StepID.Finish
                ' A watched TXT folder can finish only when its files are set to be deleted, or
                ' moved with a target folder given. All other sources pass.
                Return Not radTypeTXTA.Checked OrElse typeCode() <> "TXT" OrElse chbDelete.Checked OrElse (chbMove.Checked AndAlso txtSaveFolder.Text <> "")
        End Select
        Return True
    End Function

    Private Sub refreshButtons()
        btnNext.Enabled = stepReady()
    End Sub

    ''' <summary>
    ''' Order matters here: CDI comes first, then the defaults, then handlers are called with
    ''' Nothing to bring dependent controls in line before the first step is shown.
    ''' </summary>
    Private Sub frmDataImport_Load(sender As Object, e As EventArgs) Handles Me.Load
        CDI = CStr(Tag) = "CDI"
        nextText = btnNext.Text
        For Each c In {cmbCodePage, cmbCodePage_Fix}
            FillCodePageCmb(c)
            ' FillCodePageCmb may leave nothing selected. UTF-8 is then the default.
            If c.SelectedIndex < 0 Then SelectCmbItemByText(c, "UTF-8")
        Next
        FillComboFromArray(GetClientNrs(), cmbClientNr)
        ' With exactly one client number there is nothing to choose, so it is preselected. This
        ' also fires cmbClientNr_SelectedIndexChanged.
        If cmbClientNr.Items.Count = 1 Then cmbClientNr.SelectedIndex = 0
        lstSettings.Items.AddRange(PclImportData.GetNames(settingsFile, wType()))
        cmbType.SelectedIndex = 0
        radTypeTXTM.Checked = True
        If txtSplitChar.Text = "" Then txtSplitChar.Text = ";"
        cmbTable.Items.Clear()
        ' A monospace font makes each character column line up across lines, so a click position
        ' maps to one fixed-width column.
        txtSample_Fix.Font = New Font(FontFamily.GenericMonospace, txtSample_Fix.Font.Size)
        autoImportFolder_TextChanged(Nothing, Nothing)
        lstSettings_SelectedIndexChanged(Nothing, Nothing)
        showStep(StepID.Intro)
    End Sub

    Private Sub frmDataImport_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Draws a separator across the full width, 6 pixels above the button row. Using disposes
        ' the pen after each paint.
        Using aPen As New Pen(Color.FromArgb(88, 53, 255))
            e.Graphics.DrawLine(aPen, 0, btnNext.Top - 6, ClientSize.Width, btnNext.Top - 6)
        End Using
    End Sub

    ''' <summary>
    ''' A step panel marks each required combo it holds: ok when filled, x when still empty.
    ''' </summary>
    Private Sub pnls_Paint(sender As Object, e As PaintEventArgs) Handles pnlIntro.Paint, pnlType.Paint, pnlSender.Paint, pnlConsig.Paint, pnlParcel.Paint, pnlClientData.Paint
        ' The icon sits 6 pixels right of the combo, square and 4 pixels smaller than its height:
        ' a 24-pixel combo gets a 20x20 mark. It is skipped when the image is missing.
        For Each c In reqCombos().Where(Function(x) x.Parent Is sender)
            Dim img As Image = If(c.Text.Trim = "", imgX, imgOK)
            If Not IsNothing(img) Then e.Graphics.DrawImage(img, c.Right + 6, c.Top + 2, c.Height - 4, c.Height - 4)
        Next
    End Sub

    Private Sub reqCombos_Changed(sender As Object, e As EventArgs) Handles cmbSName.SelectedIndexChanged, cmbSName.TextChanged, cmbSAddress.SelectedIndexChanged, cmbSAddress.TextChanged,
        cmbSCity.SelectedIndexChanged, cmbSCity.TextChanged, cmbSZip.SelectedIndexChanged, cmbSZip.TextChanged, cmbSCountry.SelectedIndexChanged, cmbSCountry.TextChanged,
        cmbCName.SelectedIndexChanged, cmbCName.TextChanged, cmbCAddress.SelectedIndexChanged, cmbCAddress.TextChanged, cmbCCity.SelectedIndexChanged, cmbCCity.TextChanged,
        cmbCZip.SelectedIndexChanged, cmbCZip.TextChanged, cmbCCountry.SelectedIndexChanged, cmbCCountry.TextChanged,
        cmbName.SelectedIndexChanged, cmbName.TextChanged, cmbAddress.SelectedIndexChanged, cmbAddress.TextChanged, cmbCity.SelectedIndexChanged, cmbCity.TextChanged,
        cmbZip.SelectedIndexChanged, cmbZip.TextChanged, cmbCountry.SelectedIndexChanged, cmbCountry.TextChanged
        ' Invalidating the parent panel makes pnls_Paint redraw the marks. sender is late-bound,
        ' which Option Strict Off allows.
        sender.Parent.Invalidate()
        refreshButtons()
    End Sub

    ''' <summary>
    ''' Does the work of the step being left, then shows the next one in stepOrder. Quick import and
    ''' Finish return without advancing.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Select Case ActStep
            Case StepID.Intro
                ' An empty name yields Nothing, which means a new setting. Otherwise the named
                ' setting is loaded and its general options applied.
                loadedSett = If(loadedSettings = "", Nothing, PclImportData.Load(settingsFile, loadedSettings))
                If Not IsNothing(loadedSett) Then applyGeneral(loadedSett)
                If chbQImport.Checked AndAlso Not IsNothing(loadedSett) Then
                    quickImport()
                    Exit Sub
                End If
            Case StepID.Type
                ' When readSource fails the wizard stays on Type, so the mapping combos are never
                ' shown without source data.
                If Not readSource() Then Exit Sub
            Case StepID.Parcel, StepID.ClientData
                ' The records are built from the mappings before the check step, which shows and
                ' skips them.
                makeRecords()
            Case StepID.Finish
                doImport()
                Exit Sub
        End Select
        Dim order As StepID() = stepOrder()
        showStep(order(Array.IndexOf(order, ActStep) + 1))
    End Sub

    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        Dim order As StepID() = stepOrder()
        ' Math.Max keeps the wizard at Intro when it is already the first step or ActStep is not
        ' found in the order.
        showStep(order(Math.Max(Array.IndexOf(order, ActStep) - 1, 0)))
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub lstSettings_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSettings.SelectedIndexChanged
        ' If(x, "") turns the Nothing of an empty selection into "".
        loadedSettings = If(CStr(lstSettings.SelectedItem), "")
        btnDelSet.Enabled = loadedSettings <> ""
        chbQImport.Enabled = btnDelSet.Enabled
        ' Unchecking also raises chbQImport_CheckedChanged, which restores Next's caption.
        If Not chbQImport.Enabled Then chbQImport.Checked = False
    End Sub

    ''' <summary>
    ''' A quick import takes the chosen setting as it is and imports at once on Next.
    ''' </summary>
    Private Sub chbQImport_CheckedChanged(sender As Object, e As EventArgs) Handles chbQImport.CheckedChanged
        btnNext.Text = If(chbQImport.Checked, GetMsg("ImportStart"), nextText)
    End Sub

    Private Sub btnDelSet_Click(sender As Object, e As EventArgs) Handles btnDelSet.Click
        ' Returns unless a setting is selected and the user answers Yes.
        If loadedSettings = "" OrElse MessageBox.Show(Me, GetMsg("DeleteSettings") & ": " & loadedSettings & "?", GetMsg("DeleteConf"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        PclImportData.Delete(settingsFile, loadedSettings)
        lstSettings.Items.Remove(loadedSettings)
        ' The folder watcher is re-initialised after every change to the settings file, here and
        ' on save.
        DataImport.FileSystemWatcher.Instance.Init()
    End Sub

    ''' <summary>
    ''' Shows the panels of the chosen source: the file (one now, or a folder watched for files)
    ''' with the options of delimited or fixed-width text, or the database.
    ''' </summary>
    Private Sub showTypePanels(sender As Object, e As EventArgs) Handles cmbType.SelectedIndexChanged, radTypeTXTA.CheckedChanged, radTypeTXTM.CheckedChanged
        Dim t As String = typeCode()
        ' Delimited and fixed-width text share the file panel. The database panel shows only for
        ' DB.
        pnlTypeTXT.Visible = t <> "DB"
        pnlTypeDB.Visible = t = "DB"
        radTypeTXTA.Enabled = t = "TXT"
        ' A watched folder is offered only for delimited text, so fixed-width falls back to the
        ' single-file mode.
        If t = "FIX" Then radTypeTXTM.Checked = True
        pnlTypeTXT3A.Visible = radTypeTXTA.Checked
        pnlTypeTXT3M.Visible = Not radTypeTXTA.Checked
        ' The sample panels appear only once an existing file is chosen, each for its own text
        ' type.
        pnlTypeTXT4.Visible = t = "TXT" AndAlso IO.File.Exists(selFile)
        pnlTypeTXT4_Fix.Visible = t = "FIX" AndAlso IO.File.Exists(selFile)
        ' The sample is reloaded only when the type itself changes, not when the file mode radios
        ' change.
        If sender Is cmbType Then loadSample()
        refreshButtons()
    End Sub

    Private Sub lnkPathTXT_Click(sender As Object, e As EventArgs) Handles lnkPathTXT.Click
        ' The dialog opens in the folder of the current file, if there is one.
        setSampleFile(GetFileFromDlg("Open", "", "Text (*.txt;*.csv;*.prn)|*.txt;*.csv;*.prn|*.*|*.*", "", "", If(IO.File.Exists(selFile), IO.Path.GetDirectoryName(selFile), "")))
    End Sub

    ''' <summary>
    ''' The settings of a watched folder are made on a sample file of the folder.
    ''' </summary>
    Private Sub btnTypeTXTGetFiles_Click(sender As Object, e As EventArgs) Handles btnTypeTXTGetFiles.Click
        ' The pattern serves as both the filter's label and its mask, for example "*.csv|*.csv",
        ' so only matching files of the folder are offered.
        setSampleFile(GetFileFromDlg("Open", "", txtAutoImportPattern.Text & "|" & txtAutoImportPattern.Text, "", "", txtAutoImportFolder.Text))
    End Sub

    Private Sub btnAutoImportFolder_Click(sender As Object, e As EventArgs) Handles btnAutoImportFolder.Click
        Dim f As String = GetFolderFromDlg(txtAutoImportFolder.Text, lblAutoImportFolder.Text)
        If f <> "" Then txtAutoImportFolder.Text = f
    End Sub

    Private Sub autoImportFolder_TextChanged(sender As Object, e As EventArgs) Handles txtAutoImportFolder.TextChanged, txtAutoImportPattern.TextChanged
        btnTypeTXTGetFiles.Enabled = IO.Directory.Exists(txtAutoImportFolder.Text) AndAlso txtAutoImportPattern.Text <> ""
        refreshButtons()
    End Sub

    ''' <summary>
    ''' A database file (Access driver), or when none is chosen an ODBC connection string (e.g.
    ''' of a MariaDB database through {MariaDB Unicode}).
    ''' </summary>
    Private Sub lnkPathDB_Click(sender As Object, e As EventArgs) Handles lnkPathDB.Click
        ' An Access file is tried first. If that dialog is cancelled, an ODBC connection string is
        ' asked for, prefilled with the last one. If both are cancelled, nothing changes.
        Dim f As String = GetFileFromDlg("Open", "", "Access (*.mdb;*.accdb)|*.mdb;*.accdb|*.*|*.*")
        If f = "" Then f = GetInputVal(GetMsg("ImportConString"), Me, CStr(lnkPathDB.Tag))
        If String.IsNullOrEmpty(f) Then Exit Sub
        lnkPathDB.Tag = f
        lnkPathDB.Text = f
        ' A new source empties the table list, so Next stays disabled until Connect reads the
        ' tables again.
        cmbTable.Items.Clear()
        refreshButtons()
    End Sub

    Private Sub btnConnect_Click(sender As Object, e As EventArgs) Handles btnConnect.Click
        Try
            ' The connection string is built from the settings currently on the form through
            ' LoadData.
            ImportDBCon.ConnectionString = New LoadData("", collectSettings()).GetConString()
            ImportDBCon.Open()
            Dim tables As DataTable
            Try
                ' The ODBC schema of tables is tried first. Drivers that fail here fall back to
                ' information_schema, whose DATABASE() restricts the list to the current database.
                ' Both paths yield a TABLE_NAME column.
                tables = ImportDBCon.GetSchema("Tables")
            Catch
                tables = New DataTable
                Using da As New OdbcDataAdapter("SELECT table_name AS TABLE_NAME FROM information_schema.tables WHERE table_schema=DATABASE()", ImportDBCon)
                    da.Fill(tables)
                End Using
            End Try
            FillComboFromArray(tables.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("TABLE_NAME"))).ToArray, cmbTable)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Finally closes the connection on success or failure. It is opened only to list the
            ' tables.
            ImportDBCon.Close()
        End Try
        refreshButtons()
    End Sub

    Private Sub cmbTable_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTable.SelectedIndexChanged
        refreshButtons()
    End Sub

    ''' <summary>
    ''' The sample (and the fixed-width preview) follow the code page and the header options.
    ''' </summary>
    Private Sub sampleOptions_Changed(sender As Object, e As EventArgs) Handles cmbCodePage.SelectedIndexChanged, cmbCodePage_Fix.SelectedIndexChanged, chbNoHeader.CheckedChanged,
        chbHasFooter_Fix.CheckedChanged, numFirstRecord.ValueChanged
        loadSample()
    End Sub

    ''' <summary>
    ''' A header line is not a record: the records start on the second line at the earliest.
    ''' </summary>
    Private Sub chbHasHeader_Fix_CheckedChanged(sender As Object, e As EventArgs) Handles chbHasHeader_Fix.CheckedChanged
        If chbHasHeader_Fix.Checked AndAlso numFirstRecord.Value < 2 Then numFirstRecord.Value = 2
        If Not chbHasHeader_Fix.Checked AndAlso numFirstRecord.Value = 2 Then numFirstRecord.Value = 1
        loadSample()
    End Sub

    ''' <summary>
    ''' A click on the fixed-width sample sets a column boundary at that character position, or
    ''' takes away the one there.
    ''' </summary>
    Private Sub txtSample_Fix_Click(sender As Object, e As EventArgs) Handles txtSample_Fix.Click
        Dim pos As Integer = txtSample_Fix.SelectionStart
        ' The column is the offset within the clicked line. In "AB" & vbLf & "CDEFG", position 6
        ' finds the line feed at 2, so the line starts at 3 and col is 3: a boundary after "CDE".
        ' On the first line LastIndexOf gives -1, so col equals the position.
        Dim col As Integer = pos - (txtSample_Fix.Text.LastIndexOf(vbLf, Math.Max(pos - 1, 0)) + 1)
        ' A click at the very start of a line gives 0, which would create an empty column, so it
        ' is ignored.
        If col <= 0 Then Exit Sub
        ' A click on an existing boundary removes it. Sorting keeps the boundaries ascending,
        ' whatever the order of the clicks.
        If fixedCols.Contains(col) Then fixedCols.Remove(col) Else fixedCols.Add(col)
        fixedCols.Sort()
        fixedRangesCount = fixedCols.Count + 1
        showFixedPreview()
        refreshButtons()
    End Sub

    Private Sub btnFromClientDB_Click(sender As Object, e As EventArgs) Handles btnSFromClientDB.Click, btnCFromClientDB.Click
        Dim pnl As Panel = If(sender Is btnSFromClientDB, pnlSender, pnlConsig)
        ' Only clients marked as senders are offered for the sender. For the consignee every
        ' client is listed, ordered by name.
        Dim dt As DataTable = dbQuery("SELECT cid, name, city FROM clients" & If(pnl Is pnlSender, " WHERE issender=1", "") & " ORDER BY name")
        If IsNothing(dt) Then Exit Sub
        Dim menu As New ContextMenuStrip
        For Each r As DataRow In dt.Rows
            Dim cid As String = NZ(r("cid"))
            ' cid is declared inside the loop, so each menu item's lambda captures its own client
            ' id rather than the last one.
            menu.Items.Add(NZ(r("name")) & ", " & NZ(r("city")), Nothing, Sub() fillFromClient(pnl, cid))
        Next
        ' The menu opens just below the button that was clicked.
        menu.Show(sender, New Point(0, sender.Height))
    End Sub

    Private Sub cmbClientNr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbClientNr.SelectedIndexChanged
        ' Adds up the numbers left in each range still open. A range ending at 199 with nextnr 150
        ' leaves 199 - 150 + 1 = 50. Ranges whose nextnr passed tonr are used up and excluded.
        Dim dt As DataTable = dbQuery("SELECT SUM(tonr - nextnr + 1) FROM pnrange WHERE clientnr=? AND nextnr<=tonr", cmbClientNr.Text)
        ' SUM over no rows is null, which NZ shows as "0". An empty box means the query returned
        ' nothing.
        txtRemain.Text = If(IsNothing(dt), "", NZ(dt.Rows(0)(0), "0"))
        refreshButtons()
    End Sub

    ''' <summary>
    ''' COD on the first parcel only is a choice only where COD is given.
    ''' </summary>
    Private Sub cmbCod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCod.SelectedIndexChanged
        chbCodOnlyToFirst.Enabled = cmbCod.Text <> ""
    End Sub

    ''' <summary>
    ''' A date chosen here is the import date of records that give none.
    ''' </summary>
    Private Sub dtpDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpDate.ValueChanged
        ' The Tag records that the value has changed since the form was built.
        dtpDate.Tag = True
    End Sub

    ''' <summary>
    ''' The records shown, skipped and imported run from NumericUpDown1 to NumericUpDown2.
    ''' </summary>
    Private Sub NumericUpDowns_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged, NumericUpDown2.ValueChanged
        If NumericUpDown2.Value < NumericUpDown1.Value Then
            ' Keeps From at or below To by moving the other bound to the one just changed.
            If sender Is NumericUpDown2 Then NumericUpDown1.Value = NumericUpDown2.Value Else NumericUpDown2.Value = NumericUpDown1.Value
        End If
        ' The scrollbar is zero-based: a range of records 3 to 7 becomes 2 to 6. With LargeChange
        ' 1, the Maximum can be reached.
        vsbPreview.LargeChange = 1
        vsbPreview.Minimum = CInt(NumericUpDown1.Value) - 1
        vsbPreview.Maximum = CInt(NumericUpDown2.Value) - 1
        vsbPreview.Value = vsbPreview.Minimum
        showRecord()
    End Sub

    Private Sub vsbPreview_ValueChanged(sender As Object, e As EventArgs) Handles vsbPreview.ValueChanged
        showRecord()
    End Sub

    ''' <summary>
    ''' Leaves the record shown out of the import.
    ''' </summary>
    Private Sub btnSkip_Click(sender As Object, e As EventArgs) Handles btnSkip.Click
        ' For client data the record at From is removed, and for parcels the one at ActPrevData.
        ' The last remaining record is never removed.
        If CDI AndAlso CDatas.Length > 1 Then RemoveItemFromArray(CDatas, CInt(NumericUpDown1.Value) - 1)
        If Not CDI AndAlso PDatas.Length > 1 Then RemoveItemFromArray(PDatas, CInt(ActPrevData))
        ' The range controls are reset to the new count after the removal.
        setRange(If(CDI, CDatas.Length, PDatas.Length))
    End Sub

    Private Sub btnPErrors_Click(sender As Object, e As EventArgs) Handles btnPSContactError.Click, btnPCContactError.Click, btnPServError.Click
        ' The clicked button's Tag holds the warning text to show.
        MessageBox.Show(Me, CStr(sender.Tag), GetMsg("WarningTitle"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' Moving the file and deleting it exclude each other; a move needs the folder.
    ''' </summary>
    Private Sub chbMove_CheckedChanged(sender As Object, e As EventArgs) Handles chbMove.CheckedChanged, chbDelete.CheckedChanged
        ' Delete and move clear each other. Clearing one box raises this handler again for that
        ' box.
        If sender Is chbDelete AndAlso chbDelete.Checked Then chbMove.Checked = False
        ' The folder controls are enabled only for a move that applies to this source.
        txtSaveFolder.Enabled = chbMove.Checked AndAlso chbMove.Enabled
        btnChangeFolder.Enabled = txtSaveFolder.Enabled
        chbFoldersByDate.Enabled = txtSaveFolder.Enabled
        If chbMove.Checked Then chbDelete.Checked = False
        refreshButtons()
    End Sub

    Private Sub btnChangeFolder_Click(sender As Object, e As EventArgs) Handles btnChangeFolder.Click
        Dim f As String = GetFolderFromDlg(txtSaveFolder.Text, chbMove.Text)
        If f <> "" Then txtSaveFolder.Text = f
        refreshButtons()
    End Sub

    ''' <summary>
    ''' Saves the settings under a name asked for (the loaded setting's by default); the folder
    ''' watcher takes the new settings at once.
    ''' </summary>
    Private Sub lblSaveSettings_Click(sender As Object, e As EventArgs) Handles lblSaveSettings.Click
        ' The loaded setting's name is offered as the default. Cancelling or entering nothing
        ' saves nothing.
        Dim name As String = GetInputVal(lblSaveSettings.Text, Me, loadedSettings)
        If String.IsNullOrEmpty(name) Then Exit Sub
        collectSettings().Save(settingsFile, name, wType())
        loadedSettings = name
        ' ImportSettingsSaved is set after each save.
        ImportSettingsSaved = True
        DataImport.FileSystemWatcher.Instance.Init()
    End Sub

    Private Sub pctHelp_MouseDown(sender As Object, e As MouseEventArgs) Handles pctHelp.MouseDown
        ' HelpStat selects how DrawButton paints the help button when pressed, hovered or normal.
        HelpStat = 0
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseEnter(sender As Object, e As EventArgs) Handles pctHelp.MouseEnter
        HelpStat = 2
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseLeave(sender As Object, e As EventArgs) Handles pctHelp.MouseLeave
        HelpStat = 1
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseUp(sender As Object, e As MouseEventArgs) Handles pctHelp.MouseUp
        HelpStat = 2
        pctHelp.Refresh()
        ' The help opens only on mouse up, after the button has been redrawn as hovered.
        ShowHelp("#_3.8_Nyomtatás_címkelistából_+_impor")
    End Sub

    Private Sub pctHelp_Paint(sender As Object, e As PaintEventArgs) Handles pctHelp.Paint
        DrawButton(pctHelp, e.Graphics)
    End Sub

End Class
