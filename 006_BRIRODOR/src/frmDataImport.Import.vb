Imports System.Data.Odbc
Imports System.IO

Partial Public Class frmDataImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created unopened with each form instance; the connection string has to be set before it can
    ''' be opened.
    ''' </summary>
    Dim ImportDBCon As New OdbcConnection
    Dim ActPrevData As Long = -1
    ''' <summary>
    ''' Field initializers run before the constructor body, so these resources are read when the
    ''' form is built, ahead of InitializeComponent. A resource that is not an Image throws
    ''' InvalidCastException here and the form cannot be created.
    ''' </summary>
    Dim imgOK As Image = CType(ResMan.GetObject("ok"), Image)
    Dim imgX As Image = CType(ResMan.GetObject("x"), Image)
    Dim EchoPackParcelNrs As String = ""
    Dim ImportSettingsSaved As Boolean = False
    ''' <summary>
    ''' The path is fixed once per form instance, under the folder the executable was started from.
    ''' </summary>
    Dim settingsFile As String = Path.Combine(System.Windows.Forms.Application.StartupPath, "IWTempl.xml")
    Private countryError As String = "ExportParcelNoContact"

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so no control field can be used before
    ''' this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, and other managed objects
        ' must not be touched then, so components are released only on an explicit Dispose.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is always disposed, whichever branch ran above.
        MyBase.Dispose(disposing)
    End Sub

    Private Function codePageOf(cmb As ComboBox) As System.Text.Encoding
        Return System.Text.Encoding.GetEncoding(If(cmb.Text = "", "UTF-8", cmb.Text))
    End Function

    Private Sub setSampleFile(f As String)
        If Not File.Exists(f) Then Exit Sub
        selFile = f
        lnkPathTXT.Text = f
        loadSample()
        showTypePanels(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The first lines of the file, shown as the sample of its type.
    ''' </summary>
    Private Sub loadSample()
        If Not File.Exists(selFile) Then Exit Sub
        sampleText = File.ReadLines(selFile, codePageOf(If(typeCode() = "FIX", cmbCodePage_Fix, cmbCodePage))).Take(50).ToArray
        txtSample.Text = String.Join(vbCrLf, sampleText)
        txtSample_Fix.Text = txtSample.Text
        If typeCode() = "FIX" Then showFixedPreview()
    End Sub

    ''' <summary>
    ''' The sample cut at the boundaries, in the preview window beside the wizard.
    ''' </summary>
    Private Sub showFixedPreview()
        If IsNothing(sampleText) OrElse fixedCols.Count = 0 Then Exit Sub
        If IsNothing(previewFrm) OrElse previewFrm.IsDisposed Then
            previewFrm = New frmTxtPreview With {.Location = New Point(Left, Bottom)}
            previewFrm.Show(Me)
        End If
        Dim dt As DataTable = fixedTable(sampleText)
        previewFrm.txtPreview.Text = String.Join(vbCrLf, {String.Join(" | ", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))}.Concat(
                                                 dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" | ", r.ItemArray))))
    End Sub

    Private Function cutLine(l As String) As String()
        Dim b As New List(Of Integer)(fixedCols)
        b.Insert(0, 0)
        b.Add(Integer.MaxValue)
        Return Enumerable.Range(0, fixedRangesCount).Select(Function(i) If(b(i) >= l.Length, "", l.Substring(b(i), Math.Min(b(i + 1), l.Length) - b(i)).Trim)).ToArray
    End Function

    ''' <summary>
    ''' The lines of a fixed-width file cut into columns: named by the header line (if it has one)
    ''' or numbered, the records from numFirstRecord without the footer line.
    ''' </summary>
    Private Function fixedTable(lines As String()) As DataTable
        Dim dt As New DataTable("data")
        Dim head As String() = If(chbHasHeader_Fix.Checked AndAlso lines.Length > 0, cutLine(lines(0)), Nothing)
        For i = 0 To fixedRangesCount - 1
            dt.Columns.Add(If(IsNothing(head) OrElse head(i) = "" OrElse dt.Columns.Contains(head(i)), (i + 1).ToString, head(i)))
        Next
        For i = CInt(numFirstRecord.Value) - 1 To lines.Length - 1 - If(chbHasFooter_Fix.Checked, 1, 0)
            If lines(i).Trim <> "" Then dt.Rows.Add(cutLine(lines(i)))
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Reads the source and offers its columns in the mapping combos, which keep what they mapped
    ''' (first the loaded setting's mapping; for a new one the default sender of the client
    ''' database as fixed text).
    ''' </summary>
    Private Function readSource() As Boolean
        Dim keep As PclImportData = If(IsNothing(srcData), loadedSett, collectSettings())
        Try
            Dim dt As DataTable = If(typeCode() = "FIX", fixedTable(File.ReadAllLines(selFile, codePageOf(cmbCodePage_Fix))), New LoadData(selFile, collectSettings()).GetData())
            If IsNothing(dt) OrElse dt.Rows.Count = 0 Then
                MessageBox.Show(Me, GetMsg("NoParcelData"), GetMsg("InfoTitle"))
                Return False
            End If
            srcData = dt
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        FillComboFromArray(srcData.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray, mapCombos())
        If IsNothing(keep) Then fillFromClient(pnlSender, GetDefSender()) Else applyMapping(keep)
        Return True
    End Function

    ''' <summary>
    ''' The settings part and field a mapping combo stands for: cmbS*, cmbC* the sender's and the
    ''' consignee's, the parcel panel's the parcel's, the client-data panel's the Consignee part.
    ''' </summary>
    Private Function fieldOf(s As PclImportData, c As ComboBox) As Tuple(Of Object, Reflection.FieldInfo)
        Dim part As Object = s.Parcel, name As String = c.Name.Substring(3)
        If c.Parent Is pnlSender Then part = s.Sender
        If c.Parent Is pnlConsig Then part = s.Consignee
        If c.Parent Is pnlSender OrElse c.Parent Is pnlConsig Then name = name.Substring(1)
        If c.Parent Is pnlClientData Then part = s.Consignee
        Dim f As Reflection.FieldInfo = PclImportData.FieldOf(part, name)
        Return If(IsNothing(f), Nothing, Tuple.Create(part, f))
    End Function

    Private Function fieldData(text As String) As PclImportData.FieldData
        Dim isCol As Boolean = Not IsNothing(srcData) AndAlso text <> "" AndAlso srcData.Columns.Contains(text)
        Return New PclImportData.FieldData(If(isCol, text, ""), If(isCol, "", text))
    End Function

    ''' <summary>
    ''' The settings as the wizard's controls give them.
    ''' </summary>
    Private Function collectSettings() As PclImportData
        Dim s As New PclImportData
        With s.General
            .Type = typeCode()
            .Fpath = If(.Type = "DB", CStr(lnkPathDB.Tag), selFile)
            .Username = txtUser.Text
            .Password = txtPassword.Text
            .Table = cmbTable.Text
            .CodePage = codePageOf(If(.Type = "FIX", cmbCodePage_Fix, cmbCodePage))
            .SplitChar = txtSplitChar.Text
            .NoHeader = If(.Type = "FIX", Not chbHasHeader_Fix.Checked, chbNoHeader.Checked)
            .ClientNr = cmbClientNr.Text
            .CodToFirstParcel = chbCodOnlyToFirst.Checked
        End With
        s.AutoImport.Enabled = radTypeTXTA.Checked AndAlso s.General.Type = "TXT"
        s.AutoImport.Folder = txtAutoImportFolder.Text
        s.AutoImport.Pattern = txtAutoImportPattern.Text
        With s.AfterImport
            .Print = chbPrintAfterImport.Checked
            .Delete = chbDelete.Checked
            .Move = chbMove.Checked
            .FoldersByDate = chbFoldersByDate.Checked
            .SaveFolder = txtSaveFolder.Text
        End With
        For Each c In mapCombos()
            Dim f = fieldOf(s, c)
            If Not IsNothing(f) Then f.Item2.SetValue(f.Item1, fieldData(c.Text))
        Next
        s.Parcel.ClientNr = New PclImportData.FieldData("", cmbClientNr.Text)
        s.Parcel.Imported = New PclImportData.FieldData("", If(IsNothing(dtpDate.Tag), "", dtpDate.Value.ToString(Date_Format)))
        Return s
    End Function

    Private Sub applyGeneral(s As PclImportData)
        With s.General
            cmbType.SelectedIndex = Math.Max(Array.IndexOf({"TXT", "DB", "FIX"}, .Type), 0)
            If .Type = "DB" Then lnkPathDB.Tag = .Fpath
            If .Type = "DB" Then lnkPathDB.Text = .Fpath
            txtUser.Text = .Username
            txtPassword.Text = .Password
            FillComboFromArray(If(.Table = "", New String() {}, { .Table}), cmbTable)
            cmbTable.SelectedIndex = If(.Table = "", -1, 0)
            cmbCodePage.SelectedIndex = cmbCodePage.Items.Cast(Of String).ToList.FindIndex(Function(n) System.Text.Encoding.GetEncoding(n).CodePage = .CodePage.CodePage)
            txtSplitChar.Text = .SplitChar
            chbNoHeader.Checked = .NoHeader
            chbCodOnlyToFirst.Checked = .CodToFirstParcel
        End With
        radTypeTXTA.Checked = s.AutoImport.Enabled
        radTypeTXTM.Checked = Not s.AutoImport.Enabled
        txtAutoImportFolder.Text = s.AutoImport.Folder
        txtAutoImportPattern.Text = s.AutoImport.Pattern
        With s.AfterImport
            chbPrintAfterImport.Checked = .Print
            chbDelete.Checked = .Delete
            chbMove.Checked = .Move
            chbFoldersByDate.Checked = .FoldersByDate
            txtSaveFolder.Text = .SaveFolder
        End With
        If s.General.Type <> "DB" Then setSampleFile(s.General.Fpath)
    End Sub

    Private Sub applyMapping(s As PclImportData)
        For Each c In mapCombos()
            Dim f = fieldOf(s, c)
            If IsNothing(f) Then Continue For
            Dim fd As PclImportData.FieldData = f.Item2.GetValue(f.Item1)
            c.Text = If(fd.Link <> "", fd.Link, fd.DefText)
        Next
        If s.General.ClientNr <> "" Then cmbClientNr.Text = s.General.ClientNr
        Dim d As Date
        If Date.TryParseExact(s.Parcel.Imported.DefText, Date_Format, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then dtpDate.Value = d
    End Sub

    ''' <summary>
    ''' An address of the client database in the combos of a mapping panel, as fixed texts.
    ''' </summary>
    Private Sub fillFromClient(pnl As Panel, cid As String)
        Dim dt As DataTable = dbQuery("SELECT * FROM clients WHERE cid=?", cid)
        If IsNothing(dt) OrElse dt.Rows.Count = 0 Then Exit Sub
        For Each c In pnl.Controls.OfType(Of ComboBox)
            If dt.Columns.Contains(c.Name.Substring(4)) Then c.Text = NZ(dt.Rows(0)(c.Name.Substring(4)))
        Next
    End Sub

    ''' <summary>
    ''' The records of the source as the mapping makes them, all of them to be imported.
    ''' </summary>
    Private Sub makeRecords()
        Dim ld As New LoadData(selFile, collectSettings())
        If CDI Then CDatas = ld.GetCDatas(srcData) Else PDatas = ld.GetPDatas(srcData)
        setRange(srcData.Rows.Count)
        NumericUpDown2.Value = NumericUpDown2.Maximum
        NumericUpDown1.Value = 1
        NumericUpDowns_ValueChanged(NumericUpDown1, Nothing)
    End Sub

    Private Sub setRange(count As Integer)
        For Each n In {NumericUpDown1, NumericUpDown2}
            n.Minimum = 1
            n.Maximum = count
        Next
        NumericUpDowns_ValueChanged(NumericUpDown2, Nothing)
    End Sub

    ''' <summary>
    ''' Shows a record as it will be imported; for a parcel the fields checking finds faulty are
    ''' marked, and the buttons beside contacts and services tell what is wrong.
    ''' </summary>
    Private Sub showRecord()
        If CDI Then
            If IsNothing(CDatas) Then Exit Sub
            Dim c As Object = CDatas(CInt(NumericUpDown1.Value) - 1)
            For Each box In FieldBoxes(pnlClientDataCtrl)
                box.Text = Convert.ToString(PclImportData.FieldOf(c, box.Name.Substring(4))?.GetValue(c))
            Next
            Exit Sub
        End If
        If IsNothing(PDatas) Then Exit Sub
        ActPrevData = Math.Min(Math.Max(vsbPreview.Value, 0), PDatas.Length - 1)
        Dim p As ParcelData = PDatas(CInt(ActPrevData))
        Dim chk As CheckResult = CheckPData(p)
        For Each box In FieldBoxes(pnlProcess)
            box.Text = GetField(p, box.Name.Substring(4))
            box.BackColor = If(chk.Errors.ContainsKey(box.Name.Substring(4)), Color.FromArgb(255, 0, 0), Color.White)
        Next
        For Each b In New Dictionary(Of Button, String) From {{btnPSContactError, "SContact"}, {btnPCContactError, "CContact"}, {btnPServError, "Services"}}
            b.Key.Visible = chk.Errors.ContainsKey(b.Value)
            b.Key.Tag = If(b.Value = "Services", If(b.Key.Visible, chk.Errors(b.Value), ""), GetMsg(countryError))
        Next
    End Sub

    ''' <summary>
    ''' The chosen setting as it is, on a file chosen now (or on its database), imported at once.
    ''' </summary>
    Private Sub quickImport()
        radTypeTXTM.Checked = True
        If typeCode() <> "DB" Then
            Dim f As String = GetFileFromDlg("Open", "", "*.*|*.*", "", "", If(File.Exists(selFile), Path.GetDirectoryName(selFile), ""))
            If f = "" Then Exit Sub
            selFile = f
        End If
        If Not readSource() Then Exit Sub
        makeRecords()
        doImport()
    End Sub

    ''' <summary>
    ''' Imports the records from NumericUpDown1 to NumericUpDown2: parcels are checked (faulty ones
    ''' corrected in frmDataCtrl or left out), saved, then printed, and the file moved or deleted,
    ''' as the Finish step says; client data goes into the client database. For a watched folder
    ''' the settings are saved instead, and the folder's files are imported as they come.
    ''' </summary>
    Private Sub doImport()
        Dim s As PclImportData = collectSettings()
        If s.AutoImport.Enabled Then
            If Not ImportSettingsSaved Then lblSaveSettings_Click(Nothing, Nothing)
            If ImportSettingsSaved Then Close()
            Exit Sub
        End If
        Dim first As Integer = CInt(NumericUpDown1.Value) - 1, count As Integer = CInt(NumericUpDown2.Value - NumericUpDown1.Value) + 1
        Dim errors As New List(Of String)
        Dim done As Integer
        If CDI Then
            done = saveClients(CDatas.Skip(first).Take(count))
        Else
            Dim one As New AutoImportOne(If(s.General.Type = "DB", "", selFile), s)
            Dim firsts As List(Of String) = one.SavePDatas(CheckPDatas(PDatas.Skip(first).Take(count).ToArray, Me, errors), errors)
            done = firsts.Count
            one.AfterImport(firsts, Me)
        End If
        MessageBox.Show(Me, String.Format(GetMsg("ImportDone"), done) & If(errors.Count = 0, "", vbCrLf & vbCrLf & String.Join(vbCrLf, errors.Take(20))), GetMsg("InfoTitle"))
        Close()
    End Sub

    ''' <summary>
    ''' Adds the addresses to the client database. One whose match code (or name, without one) is
    ''' there already is added, skipped or overwritten as frmAddSkipOverW answers; the answer
    ''' stands for the rest when asked to.
    ''' </summary>
    Private Function saveClients(cs As IEnumerable(Of ClientData)) As Integer
        Dim answer As String = Nothing, done As Integer = 0
        For Each c In cs
            Dim cr As CountryRecord = Nothing
            If Countries.This.GetRecord(c.Country, cr) Then c.Country = cr.GetFullName("EN")
            Dim old As DataTable = dbQuery("SELECT cid FROM clients WHERE " & If(c.MatchCode <> "", "matchcode=?", "name=?"), If(c.MatchCode <> "", c.MatchCode, c.Name))
            Dim act As String = "0"
            If Not IsNothing(old) AndAlso old.Rows.Count > 0 Then
                act = answer
                If IsNothing(act) Then
                    Using f As New frmAddSkipOverW With {.Tag = Text & "|" & String.Format(GetMsg("ImportClientExists"), c.Name)}
                        f.ShowDialog(Me)
                        Dim t As String() = CStr(f.Tag).Split(" "c)
                        act = t(0)
                        If t.Length = 2 AndAlso t(1) = "True" Then answer = act
                    End Using
                End If
            End If
            Dim vals As Object() = {c.MatchCode, c.Name, c.Zip, c.City, c.Address, c.HouseNumber, c.HouseNumberInfo, c.Country, c.Contact, c.Phone, c.Email, c.SMS}
            Dim cols As String = "matchcode=?, name=?, zip=?, city=?, address=?, housenumber=?, housenumberinfo=?, country=?, contact=?, phone=?, email=?, sms=?"
            If act = "0" AndAlso dbExec("INSERT INTO clients SET " & cols, vals) = 1 Then done += 1
            If act = "2" AndAlso dbExec("UPDATE clients SET " & cols & " WHERE cid=?", vals.Concat({old.Rows(0)(0)}).ToArray) = 1 Then done += 1
        Next
        Return done
    End Function

    'Required by the Windows Form Designer

End Class
