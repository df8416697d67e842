' A four-page wizard builds a report definition: a name and options, the printed columns with
' their widths, a sort order, then a finish page. ActForm holds the page index, and btnNext_Click
' and btnPrev_Click swap the panels according to it. Each of the four list boxes carries a hidden
' ListBox in its Tag. That hidden list holds the bare field names at the same indexes as the shown
' "name (width)" texts, so every move, swap and save must keep the two lists in step. On the third
' Next, CreateNewXmlDoc writes a skeleton to the first free Reports\ReportN.xml, and saveReport
' fills it from the controls.
Imports System.Xml

Public Class frmCreateReport


    ''' <summary>
    ''' Current page: 0 intro, 1 column choice, 2 sort order, 3 finish. btnNext_Click adds one after
    ''' acting, and btnPrev_Click subtracts one.
    ''' </summary>
    Private ActForm As Integer = 0

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf frmCreateReport_Load
        AddHandler btnNext.Click, AddressOf btnNext_Click
        AddHandler lstForSelect.DoubleClick, AddressOf lsts_DoubleClick
        AddHandler lstSelected.DoubleClick, AddressOf lsts_DoubleClick
        AddHandler lstSelected1.DoubleClick, AddressOf lsts_DoubleClick
        AddHandler lstForSelect1.DoubleClick, AddressOf lsts_DoubleClick
        AddHandler lblFont.Click, AddressOf lblFont_Click
    End Sub

    ''' <summary>
    ''' Both field lists offer every field of Reports\R_Config.xml; each list's Tag is a list of the
    ''' bare field names beside its shown texts. The widths are measured in lblFont.Tag.
    ''' </summary>
    Private Sub frmCreateReport_Load(sender As Object, e As EventArgs)
        ' Kept as a Font so that UpdateFields can measure with it and saveReport can write its
        ' name and size.
        lblFont.Tag = New Font("Arial", 8)
        Dim fields As XmlNodeList = GetXmlNodeList("Fields/*", OpenXmlFile(Application.StartupPath & "\Reports\R_Config.xml", True))
        For Each lst As ListBox In {lstForSelect, lstSelected, lstForSelect1, lstSelected1}
            ' The hidden list keeps each item's bare field name at the same index as the visible
            ' text, which UpdateFields later rewrites with a width.
            lst.Tag = New ListBox
            ' Only the two source lists start filled and the chosen lists start empty; if the
            ' config cannot be read, all four stay empty.
            If Not IsNothing(fields) AndAlso (lst Is lstForSelect OrElse lst Is lstForSelect1) Then
                For Each f As XmlNode In fields
                    lst.Items.Add(f.Name)
                    lst.Tag.Items.Add(f.Name)
                Next
            End If
        Next
        UpdateFields()
        ' Stays off until txtName_TextChanged sees a non-blank name.
        btnNext.Enabled = False
    End Sub

    ''' <summary>
    ''' Intro, columns, sort order, then the report is saved as the next free Reports\ReportN.xml
    ''' and the finish page shown; Next there closes the wizard.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs)
        Select Case ActForm
            Case 0
                pnlIntro.Hide()
                pnlSelect.Show()
                btnPrev.Show()
                ' Totals the widths of the columns already chosen, which also sets Next; with no
                ' column chosen and the width group enabled, Next stays off.
                ActWidthUsage()
            Case 1
                pnlSelect.Hide()
                pnlSort.Show()
            Case 2
                ' CreateNewXmlDoc must run first, because saveReport opens the file it returns and
                ' relies on its General, Sql and Fields elements.
                saveReport(CreateNewXmlDoc())
                pnlSort.Hide()
                pnlFinish.Show()
                btnPrev.Hide()
                btnCancel.Hide()
            Case Else
                DialogResult = DialogResult.OK
                Close()
        End Select
        ' Runs after every case, so the finish page is index 3 and the following click reaches
        ' Case Else.
        ActForm += 1
    End Sub

    Private Sub saveReport(filePath As String)
        Dim doc As XmlDocument = OpenXmlFile(filePath)
        Dim fnt As Font = lblFont.Tag
        SetXmlAttr("General", "Name", Trim(txtName.Text), doc)
        SetXmlAttr("General", "Landscape", If(radLandScape.Checked, "1", "0"), doc)
        SetXmlAttr("General", "OnlyToFile", If(chbOnlyToFile.Checked, "1", "0"), doc)
        SetXmlAttr("General", "SumPrint", If(chbSumPrint.Checked, "1", "0"), doc)
        SetXmlAttr("General", "FontName", fnt.Name, doc)
        ' Invariant culture keeps a decimal point, so an 8.25 pt font is written as 8.25 on any
        ' locale.
        SetXmlAttr("General", "FontSize", fnt.SizeInPoints.ToString(Globalization.CultureInfo.InvariantCulture), doc)
        ' Taken from the hidden list, so the sort order holds bare field names without the width
        ' suffix.
        SetXmlAttr("Sql", "OrderBy", String.Join(",", CType(lstSelected1.Tag, ListBox).Items.Cast(Of String)), doc)
        For i As Integer = 0 To lstSelected.Items.Count - 1
            Dim f As XmlElement = doc.CreateElement("Field")
            ' The name comes from the hidden list, and the width is parsed back from the shown
            ' text at the same index.
            f.SetAttribute("Name", lstSelected.Tag.Items(i))
            f.SetAttribute("Width", GetWidth(lstSelected.Items(i)))
            doc.DocumentElement("Fields").AppendChild(f)
        Next
        doc.Save(filePath)
    End Sub

    ''' <summary>
    ''' A double click moves the item to the other list, as the arrow beside it does.
    ''' </summary>
    Private Sub lsts_DoubleClick(sender As Object, e As EventArgs)
        ' lstForSelect maps to pctRight, lstSelected to pctLeft, lstForSelect1 to pctRight1, and
        ' any other sender to pctLeft1.
        pctLeftRight_Click(If(sender Is lstForSelect, pctRight, If(sender Is lstSelected, pctLeft, If(sender Is lstForSelect1, pctRight1, pctLeft1))), e)
    End Sub

    ''' <summary>
    ''' The report's font; the column widths are measured in it again.
    ''' </summary>
    Private Sub lblFont_Click(sender As Object, e As EventArgs)
        Using dlg As New FontDialog With {.Font = lblFont.Tag}
            ' Cancelling keeps the old font and skips the remeasuring.
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            lblFont.Tag = dlg.Font
        End Using
        UpdateFields()
        ActWidthUsage()
    End Sub

    Public Sub UpdateFields()
        Dim ProgMap As XmlDocument
        ProgMap = OpenXmlFile(Application.StartupPath & "\Reports\R_Config.xml", True)
        ' If the config cannot be opened, the list texts are left as they are.
        If IsNothing(ProgMap) Then Exit Sub

        ' One Graphics measures every field.
        Dim g As Graphics = CreateGraphics()
        For Each varlist As ListBox In {lstForSelect, lstSelected, lstForSelect1, lstSelected1}
            If Not IsNothing(varlist.Tag) Then
                For i As Integer = 0 To varlist.Tag.items.count - 1
                    ' Only fields with a non-empty DefText get a width; the others keep their
                    ' current text, such as the bare name set at load.
                    If GetXmlAttr("Fields/" & varlist.Tag.items(i), "DefText", ProgMap, "") <> "" Then
                        ' The DefText width measured in the chosen font is divided by 3.937, 1 is
                        ' added, and the result is rounded: a measured width of 100 gives 25.4 + 1
                        ' = 26.4, shown as "Name (26)".
                        varlist.Items(i) = varlist.Tag.items(i) & " (" & CInt(g.MeasureString(GetXmlAttr("Fields/" & varlist.Tag.items(i), "DefText", ProgMap, ""), lblFont.Tag).Width / 3.937F + 1) & ")"
                    End If
                Next
            End If
        Next
        g.Dispose()

        ProgMap = Nothing
    End Sub

    Private Sub ActWidthUsage()
        ' Skipped while chbOnlyToFile is checked, because that handler disables the group and
        ' enables Next itself.
        If grpLengthUsing.Enabled Then
            Dim MaxW As Integer
            If radNormal.Checked = True Then
                MaxW = 186
            Else
                MaxW = 273
            End If
            Dim WidthUsed As Integer
            For i As Integer = 0 To lstSelected.Items.Count - 1
                ' Each column counts its width plus one, and the final extra one is removed below,
                ' so widths 26 and 40 use 27 + 41 - 1 = 67.
                WidthUsed = WidthUsed + GetWidth(lstSelected.Items(i)) + 1
            Next
            If WidthUsed > 0 Then WidthUsed = WidthUsed - 1
            If WidthUsed > MaxW Then
                lblUsedW.ForeColor = Color.FromArgb(255, 0, 0)
            Else
                lblUsedW.ForeColor = Color.FromArgb(255, 204, 0)
            End If
            ' Next is allowed only with at least one column and a total within the limit, for
            ' example 67/186.
            btnNext.Enabled = WidthUsed <= MaxW And WidthUsed > 0
            lblUsedW.Text = WidthUsed & "/" & MaxW
        End If
    End Sub

    Private Function GetWidth(ByVal Expression As String) As Integer
        ' Reads the number between the last "(" and the final character: for "Name (26)", InStrRev
        ' gives 6 and Mid takes 2 characters, "26". With no "(", InStrRev gives 0, Mid starts at
        ' the first character, and Val yields 0 for text that begins with a letter.
        GetWidth = CInt(Val(Mid(Expression, InStrRev(Expression, "(") + 1, Len(Expression) - InStrRev(Expression, "(") - 1)))
    End Function

    Private Function CreateNewXmlDoc() As String
        Dim fileIndex As Long
        Dim filePath As String
        Dim xmlDoc As New Xml.XmlDocument

        With xmlDoc
            .AppendChild(.CreateXmlDeclaration("1.0", "UTF-8", Nothing))

            .AppendChild(.CreateElement("report"))
            .DocumentElement.AppendChild(.CreateElement("General"))
            .DocumentElement.AppendChild(.CreateElement("Sql"))
            .DocumentElement.AppendChild(.CreateElement("Fields"))
        End With

        ' Tries Report0, Report1 and so on; the path is built before the index grows, so the loop
        ' ends on the first name that does not exist.
        Do
            filePath = Application.StartupPath & "\Reports\Report" & fileIndex & ".xml"
            fileIndex += 1
        Loop While IO.File.Exists(filePath)

        ' Saving the skeleton now means a later search for a free name skips this file.
        xmlDoc.Save(filePath)

        xmlDoc = Nothing
        Return filePath
    End Function

    Private Sub frmCreateReport_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Using p As New Pen(Color.FromArgb(88, 53, 255))
            e.Graphics.DrawLine(p, 0, 375, Me.ClientSize.Width, 375)
        End Using
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        Select Case ActForm
            Case 1
                pnlSelect.Hide()
                pnlIntro.Show()
                btnPrev.Hide()
            Case 2
                pnlSort.Hide()
                pnlSelect.Show()
        End Select

        ' Going back always re-enables Next, whatever the width or name check last decided.
        btnNext.Enabled = True
        ActForm -= 1
    End Sub

    Private Sub Panels_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlIntro.Paint
        Using p As New Pen(Color.FromArgb(88, 53, 255))
            e.Graphics.DrawRectangle(p, 0, 0, sender.Width - 1, sender.Height - 1)
        End Using
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        btnNext.Enabled = Trim(txtName.Text) <> ""
    End Sub

    Private Sub pctLeftRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctRight.Click, pctLeft.Click, pctRight1.Click, pctLeft1.Click
        Dim ActLst, OtherLst As ListBox
        ActLst = Nothing
        OtherLst = Nothing
        If sender Is pctRight Then
            ActLst = lstForSelect
            OtherLst = lstSelected
        ElseIf sender Is pctLeft Then
            ActLst = lstSelected
            OtherLst = lstForSelect
        ElseIf sender Is pctRight1 Then
            ActLst = lstForSelect1
            OtherLst = lstSelected1
        ElseIf sender Is pctLeft1 Then
            ActLst = lstSelected1
            OtherLst = lstForSelect1
        End If
        If ActLst.SelectedIndex = -1 Then Exit Sub
        Dim ActIndex As Integer
        ActIndex = ActLst.SelectedIndex
        Dim OtherlstIndex As Integer
        ' The item goes before the target list's selected item, or to its end when nothing is
        ' selected there.
        OtherlstIndex = IIf(OtherLst.SelectedIndex = -1, OtherLst.Items.Count, OtherLst.SelectedIndex)
        OtherLst.Items.Insert(OtherlstIndex, ActLst.SelectedItem)
        ' The hidden list gets the bare name at the same index, so both lists stay aligned.
        OtherLst.Tag.Items.Insert(OtherlstIndex, ActLst.Tag.Items(ActIndex))
        ActLst.Items.RemoveAt(ActIndex)
        ActLst.Tag.Items.Removeat(ActIndex)
        ' Selects the item that slid into the emptied slot, so repeated clicks move consecutive
        ' items; nothing is selected after the last item is removed.
        If ActLst.Items.Count > ActIndex Then ActLst.SelectedIndex = ActIndex
        ' Only the column lists affect the width total; the sort lists do not.
        If sender Is pctLeft Or sender Is pctRight Then ActWidthUsage()
    End Sub

    Private Sub pctUpDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctUp.Click, pctDown.Click, pctDown1.Click, pctUp1.Click
        Dim ActLst As ListBox
        ' The first pair of arrows reorders the columns, and the other pair reorders the sort
        ' list.
        If sender Is pctUp Or sender Is pctDown Then
            ActLst = lstSelected
        Else
            ActLst = lstSelected1
        End If
        If ActLst.SelectedIndex = -1 Then Exit Sub
        Dim ActIndex As Integer
        ActIndex = ActLst.SelectedIndex
        Dim NextIndex As Integer
        If sender Is pctUp Or sender Is pctUp1 Then
            ' The top item cannot go up and the bottom item cannot go down.
            If ActIndex = 0 Then Exit Sub
            NextIndex = ActIndex - 1
        Else
            If ActIndex = ActLst.Items.Count - 1 Then Exit Sub
            NextIndex = ActIndex + 1
        End If
        Dim Temp As Object
        With ActLst
            Temp = .Items(NextIndex)
            .Items(NextIndex) = .Items(ActIndex)
            .Items(ActIndex) = Temp
        End With
        ' The same swap in the hidden list keeps the bare names matched to the shown texts.
        With ActLst.Tag
            Temp = .Items(NextIndex)
            .Items(NextIndex) = .Items(ActIndex)
            .Items(ActIndex) = Temp
        End With
        ' The selection follows the moved item, so repeated clicks keep moving it.
        ActLst.SelectedIndex = NextIndex
    End Sub

    Private Sub pcts_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctLeft.MouseDown, pctRight.MouseDown, pctDown.MouseDown, pctUp.MouseDown, pctLeft1.MouseDown, pctRight1.MouseDown, pctDown1.MouseDown, pctUp1.MouseDown
        ' Gives a pressed look, which MouseUp or MouseLeave removes.
        sender.BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub pctLeft_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctLeft.MouseUp, pctRight.MouseUp, pctDown.MouseUp, pctUp.MouseUp, pctLeft1.MouseUp, pctRight1.MouseUp, pctDown1.MouseUp, pctUp1.MouseUp
        sender.BorderStyle = BorderStyle.None
    End Sub

    Private Sub pctDown_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctLeft.MouseLeave, pctRight.MouseLeave, pctDown.MouseLeave, pctUp.MouseLeave, pctLeft1.MouseLeave, pctRight1.MouseLeave, pctDown1.MouseLeave, pctUp1.MouseLeave
        sender.BorderStyle = BorderStyle.None
    End Sub

    Private Sub radNormal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNormal.CheckedChanged
        ' Fires both when radNormal gains and when it loses its check, so each paper change
        ' updates the limit.
        ActWidthUsage()
    End Sub

    Private Sub pctHelp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctHelp.MouseDown
        ' Each help mouse handler sets HelpStat and then calls Refresh, which repaints pctHelp
        ' through DrawButton.
        HelpStat = 0
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctHelp.MouseEnter
        HelpStat = 2
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctHelp.MouseLeave
        HelpStat = 1
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctHelp.MouseUp
        HelpStat = 2
        pctHelp.Refresh()
        ShowHelp("#_3.11_Új_címkelista_készítése,_címke")
    End Sub

    Private Sub pctHelp_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pctHelp.Paint
        DrawButton(pctHelp, e.Graphics)
    End Sub

    Private Sub chbOnlyToFile_CheckedChanged(sender As Object, e As EventArgs) Handles chbOnlyToFile.CheckedChanged
        ' Output only to a file ignores the page width: the width group is disabled and Next is
        ' enabled, and unchecking brings back the width check.
        grpLengthUsing.Enabled = Not chbOnlyToFile.Checked
        If chbOnlyToFile.Checked Then
            btnNext.Enabled = True
        Else
            ActWidthUsage()
        End If
    End Sub
End Class
