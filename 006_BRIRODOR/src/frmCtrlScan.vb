Imports BRIRODOR.ScanAndPrint

''' <summary>
''' Switches on and sets up the taking of parcel data from text copied with Ctrl+C (config.xml
''' CtrlScan/@Enabled and @Fields); the main window's tmrCtrlProcess then hands each new copy to
''' ProcessClipboard.
''' </summary>
Public Class frmCtrlScan
    Private Const DefaultFields As String = "TO_NAME,TO_ADDRESS,TO_ZIP,TO_CITY,TO_COUNTRY,TO_PHONE,TO_EMAIL,CLIENT_REF,COUNT,WEIGHT,COD"

    ''' <summary>
    ''' Read from the config on the first tick; the clipboard text then present, or present when
    ''' switched on, is not taken.
    ''' </summary>
    Private Shared active As Boolean? = Nothing
    Private Shared lastText As String

    Private Sub frmCtrlScan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        chbEnabled.Checked = GetXmlAttr("CtrlScan", "Enabled", "", "0") = "1"
        txtFields.Text = GetXmlAttr("CtrlScan", "Fields", "", DefaultFields)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        SetXmlAttr("CtrlScan", "Enabled", If(chbEnabled.Checked, "1", "0"), "")
        SetXmlAttr("CtrlScan", "Fields", txtFields.Text, "")
        active = chbEnabled.Checked
        lastText = Clipboard.GetText()
        Close()
    End Sub

    Friend Shared Sub ProcessClipboard(owner As Form)
        If Not active.HasValue Then
            active = GetXmlAttr("CtrlScan", "Enabled", "", "0") = "1"
            lastText = Clipboard.GetText()
        End If
        If Not active Then Exit Sub
        Dim text As String = Clipboard.GetText()
        If text = "" OrElse text = lastText Then Exit Sub
        lastText = text
        processText(text, owner)
    End Sub

    ''' <summary>
    ''' One parcel a line: its tab-separated values are the fields of CtrlScan/@Fields (names of
    ''' AppSettings.Fields) in order. The sender and the client number not given are those of the
    ''' address book's default sender and its parcel-number range. Each parcel is checked
    ''' (FrmCheckData where needed), saved with new parcel numbers and printed.
    ''' </summary>
    Private Shared Sub processText(text As String, owner As Form)
        Dim fields As String() = GetXmlAttr("CtrlScan", "Fields", "", DefaultFields).ToUpper.Split(","c).Select(Function(f) Trim(f)).ToArray
        Dim snd As DataTable = dbQuery("SELECT c.*, r.clientnr FROM clients c LEFT JOIN pnrange r ON r.id=c.pnrangeid WHERE c.cid=?", GetDefSender())
        Dim pDatas As New List(Of DataTypes.ParcelData)
        For Each line As String In text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim dt As New DataTable
            For Each a As String In AppSettings.This.Aliases.Values
                dt.Columns.Add(a, GetType(Object)).DefaultValue = If({"COUNT", "COD", "WEIGHT"}.Contains(a), CObj(0), "")
            Next
            Dim r As DataRow = dt.NewRow
            If Not IsNothing(snd) AndAlso snd.Rows.Count > 0 Then
                For Each c As String In {"name", "address", "housenumber", "housenumberinfo", "city", "zip", "country", "contact", "phone", "email"}
                    r("FROM_" & c.ToUpper) = NZ(snd.Rows(0)(c))
                Next
                r("CLIENTNR") = NZ(snd.Rows(0)("clientnr"))
            End If
            Dim values As String() = line.Split(vbTab)
            For k As Integer = 0 To Math.Min(values.Length, fields.Length) - 1
                If dt.Columns.Contains(fields(k)) Then r(fields(k)) = Trim(values(k))
            Next
            dt.Rows.Add(r)
            Dim pd As DataTypes.ParcelData = New CheckData(r).GetCheckedParcelData()
            If Not IsNothing(pd) Then pDatas.Add(pd)
        Next
        If pDatas.Count = 0 Then Exit Sub
        Dim saved As List(Of DataTypes.ParcelData) = Nothing
        Dim errType As SavePrintData.ErrType
        If Not SavePrintData.Save(pDatas, False, saved, errType) Then
            MessageBox.Show(owner, String.Format(GetMsg("SavePrintDataError"), errType), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        PrintLabels(Nothing, saved.Select(Function(p) p.ConsignmentID).Distinct.ToList, Nothing, owner, False, Nothing, True)
    End Sub
End Class
