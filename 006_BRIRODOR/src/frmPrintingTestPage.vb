' Lets the user line up label printing: it shows a preview of the test page, lets them shift it by
' dragging the preview or clicking four arrow boxes, shows the resulting offset, and saves that
' offset to the CustPrinter settings before printing another test page. Load picks one of three
' layouts from the printer settings type and reads the saved offset. The drag and arrow handlers
' only change MouseX and MouseY and repaint, and the preview Paint turns those into CustX and
' CustY with a per-layout scale. btnAgain folds the current shift into SavedX and SavedY, writes
' it out, prints, and zeroes the shift so the preview starts again from the new saved position.
Partial Public Class frmPrintingTestPage

    Private LabelType As String
    ''' <summary>
    ''' Hold the negated CustPrinter X and Y, so the value in lblCoord, which is the shift minus
    ''' these, equals the stored offset plus the current shift.
    ''' </summary>
    Private SavedX As Double
    Private SavedY As Double
    Private ActX As Double
    Private ActY As Double

    ''' <summary>
    ''' Drag origin in preview pixels, already moved by the shift that existed at press time.
    ''' </summary>
    Private MouseXDown As Double
    Private MouseYDown As Double
    ''' <summary>
    ''' Current shift in preview pixels from dragging and arrow clicks; positive when the mouse ends
    ''' left of or above where it was pressed.
    ''' </summary>
    Private MouseX As Double
    Private MouseY As Double

    Private Sub frmPrintingTestPage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ActX = 0
        ActY = 0
        MouseX = 0
        MouseY = 0

        ' Lowercased so the file name match ignores case; print_x.xml shares the L layout, and any
        ' other value closes the form.
        Select Case (LCase(GetXmlAttr("PrinterSettings", "Type", "", "")))
            Case "print_m.xml"
                LabelType = "M"
                pctPreview.Image = ResMan.GetObject("Sample_M")
                ' Val gives 0 for text that does not start with a number, so an unset offset
                ' starts at zero.
                SavedX = -Val(GetXmlAttr("CustPrinter", "X", "", ""))
                SavedY = -Val(GetXmlAttr("CustPrinter", "Y", "", ""))

            Case "print_l.xml", "print_x.xml"
                LabelType = "L"
                pctPreview.Image = ResMan.GetObject("Sample_L")
                SavedX = -Val(GetXmlAttr("CustPrinter", "X", "", ""))
                SavedY = -Val(GetXmlAttr("CustPrinter", "Y", "", ""))

            ' T sets no sample image; its preview Paint fills a white square as the background
            ' instead.
            Case "print_t.xml"
                LabelType = "T"
                SavedX = -Val(GetXmlAttr("CustPrinter", "X", "", ""))
                SavedY = -Val(GetXmlAttr("CustPrinter", "Y", "", ""))

            Case Else
                Close()
        End Select
    End Sub

    Private Sub frmPrintingTestPage_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Using linePen As New Pen(Color.FromArgb(88, 53, 255))
            ' Separator 105 pixels above the bottom of the client area, across its full width.
            e.Graphics.DrawLine(linePen, 0, Me.ClientSize.Height - 105, Me.ClientSize.Width, Me.ClientSize.Height - 105)
        End Using
    End Sub

    Private Sub pctPreview_Paint(sender As Object, e As PaintEventArgs) Handles pctPreview.Paint
        If LabelType = "L" Then

            ' Because the L preview is rotated 90 degrees, horizontal drag feeds CustY and
            ' vertical drag feeds CustX, and the label swaps them back: with no saved offset,
            ' MouseX 10 shows "X: 3.2".
            CustY = ActY + MouseX * 0.32
            CustX = ActX - MouseY * 0.32
            lblCoord.Text = "X: " & CustY - SavedY & "; Y: " & (-CustX) - SavedX

            ' Fixed offsets that place the sample inside the picture box; they are added after the
            ' label text is built, so they never show in the coordinates.
            CustY = CustY - 181
            CustX = CustX + 6

            e.Graphics.RotateTransform(90)
            e.Graphics.ScaleTransform(0.78, 0.78)
        ElseIf LabelType = "M" Then

            ' Pixels become label units by 0.34, so a drag 50 pixels to the left raises the shown
            ' X by 17.
            CustX = ActX - MouseX * 0.34
            CustY = ActY - MouseY * 0.34
            lblCoord.Text = "X: " & (-CustX) - SavedX & "; Y: " & (-CustY) - SavedY

            CustX = CustX + 38
            CustY = CustY + 7

            e.Graphics.ScaleTransform(0.74, 0.74)
        ElseIf LabelType = "T" Then

            CustX = ActX - MouseX * 0.3
            CustY = ActY - MouseY * 0.3
            lblCoord.Text = "X: " & (-CustX) - SavedX & "; Y: " & (-CustY) - SavedY

            CustX = CustX + 54
            CustY = CustY + 7

            e.Graphics.ScaleTransform(0.85, 0.85)
            e.Graphics.FillRectangle(Brushes.White, 212.598F, 27.559F, 334.645F, 334.645F)
        End If

        ' The transform set above applies to everything DrawTestPage draws, and is reset
        ' afterwards so it does not carry into later drawing on this Graphics.
        DrawTestPage(e.Graphics)
        e.Graphics.ResetTransform()
    End Sub

    Private Sub pctPreview_MouseMove(sender As Object, e As MouseEventArgs) Handles pctPreview.MouseMove
        ' MouseDown moved the drag's start by the delta not yet saved, so a new drag goes on from
        ' any earlier drag or nudges.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MouseX = MouseXDown - e.Location.X
            MouseY = MouseYDown - e.Location.Y
            pctPreview.Refresh()
        End If
    End Sub

    Private Sub pctPreview_MouseDown(sender As Object, e As MouseEventArgs) Handles pctPreview.MouseDown
        ' Stores the press point plus the current shift, so the drag resumes from the old shift:
        ' pressing at 100 with MouseX 10 stores 110, and moving to 90 then gives MouseX 20.
        MouseXDown = e.Location.X + MouseX
        MouseYDown = e.Location.Y + MouseY
    End Sub

    Private Sub pcts_MouseEnter(sender As Object, e As EventArgs) Handles pctUp.MouseEnter, pctRight.MouseEnter, pctLeft.MouseEnter, pctDown.MouseEnter
        ' Tag 1 makes the arrow's Paint fill its triangle as a hover highlight; MouseLeave sets 0
        ' so only the outline is drawn. sender is late-bound here.
        sender.Tag = 1
        sender.Refresh()
    End Sub

    Private Sub pcts_MouseLeave(sender As Object, e As EventArgs) Handles pctUp.MouseLeave, pctRight.MouseLeave, pctLeft.MouseLeave, pctDown.MouseLeave
        sender.Tag = 0
        sender.Refresh()
    End Sub

    Private Sub pctUp_MouseUp(sender As Object, e As MouseEventArgs) Handles pctUp.MouseUp
        If LabelType = "L" Then
            ' Each step is the reciprocal of the layout's scale (1/0.32, 1/0.34, 1/0.3), so one
            ' click raises the shown Y by exactly 1.
            MouseY += 3.125
        ElseIf LabelType = "M" Then
            MouseY += 2.941176470588235
        ElseIf LabelType = "T" Then
            MouseY += 3.3333333333333335
        End If

        pctPreview.Refresh()
    End Sub

    Private Sub pctUp_Paint(sender As Object, e As PaintEventArgs) Handles pctUp.Paint
        If sender.Tag Then
            Using arrowBrush As New SolidBrush(Me.ForeColor)
                ' Triangle inset 5 pixels from the box edges, pointing up; the fill is drawn only
                ' while hovered, the 2-pixel outline always.
                e.Graphics.FillPolygon(arrowBrush, {New PointF(5, sender.height - 5), New PointF(sender.width - 5, sender.height - 5), New PointF(sender.width / 2, 5)})
            End Using
        End If

        Using arrowPen As New Pen(Me.ForeColor, 2)
            e.Graphics.DrawPolygon(arrowPen, {New PointF(5, sender.height - 5), New PointF(sender.width - 5, sender.height - 5), New PointF(sender.width / 2, 5)})
        End Using
    End Sub
    Private Sub pctDown_MouseUp(sender As Object, e As MouseEventArgs) Handles pctDown.MouseUp
        If LabelType = "L" Then
            ' Opposite of pctUp: each click lowers the shown Y by 1.
            MouseY -= 3.125
        ElseIf LabelType = "M" Then
            MouseY -= 2.941176470588235
        ElseIf LabelType = "T" Then
            MouseY -= 3.3333333333333335
        End If

        pctPreview.Refresh()
    End Sub

    Private Sub pctDown_Paint(sender As Object, e As PaintEventArgs) Handles pctDown.Paint
        If sender.Tag Then
            Using arrowBrush As New SolidBrush(Me.ForeColor)
                e.Graphics.FillPolygon(arrowBrush, {New PointF(5, 5), New PointF(sender.width - 5, 5), New PointF(sender.width / 2, sender.height - 5)})
            End Using
        End If

        Using arrowPen As New Pen(Me.ForeColor, 2)
            e.Graphics.DrawPolygon(arrowPen, {New PointF(5, 5), New PointF(sender.width - 5, 5), New PointF(sender.width / 2, sender.height - 5)})
        End Using
    End Sub

    Private Sub pctLeft_MouseUp(sender As Object, e As MouseEventArgs) Handles pctLeft.MouseUp
        If LabelType = "L" Then
            ' Each click raises the shown X by 1, the same direction as a drag to the left.
            MouseX += 3.125
        ElseIf LabelType = "M" Then
            MouseX += 2.941176470588235
        ElseIf LabelType = "T" Then
            MouseX += 3.3333333333333335
        End If

        pctPreview.Refresh()
    End Sub

    Private Sub pctLeft_Paint(sender As Object, e As PaintEventArgs) Handles pctLeft.Paint
        If sender.Tag Then
            Using arrowBrush As New SolidBrush(Me.ForeColor)
                e.Graphics.FillPolygon(arrowBrush, {New PointF(sender.width - 5, 5), New PointF(sender.width - 5, sender.height - 5), New PointF(5, sender.height / 2)})
            End Using
        End If

        Using arrowPen As New Pen(Me.ForeColor, 2)
            e.Graphics.DrawPolygon(arrowPen, {New PointF(sender.width - 5, 5), New PointF(sender.width - 5, sender.height - 5), New PointF(5, sender.height / 2)})
        End Using
    End Sub

    Private Sub pctRight_MouseUp(sender As Object, e As MouseEventArgs) Handles pctRight.MouseUp
        If LabelType = "L" Then
            MouseX -= 3.125
        ElseIf LabelType = "M" Then
            MouseX -= 2.941176470588235
        ElseIf LabelType = "T" Then
            MouseX -= 3.3333333333333335
        End If

        pctPreview.Refresh()
    End Sub

    Private Sub pctRight_Paint(sender As Object, e As PaintEventArgs) Handles pctRight.Paint
        If sender.Tag Then
            Using arrowBrush As New SolidBrush(Me.ForeColor)
                e.Graphics.FillPolygon(arrowBrush, {New PointF(5, 5), New PointF(5, sender.height - 5), New PointF(sender.width - 5, sender.height / 2)})
            End Using
        End If

        Using arrowPen As New Pen(Me.ForeColor, 2)
            e.Graphics.DrawPolygon(arrowPen, {New PointF(5, 5), New PointF(5, sender.height - 5), New PointF(sender.width - 5, sender.height / 2)})
        End Using
    End Sub

    Private Sub btnAgain_Click(sender As Object, e As EventArgs) Handles btnAgain.Click

        ' Folds the rounded shift into the saved offset. Math.Round rounds halves to even, and
        ' only whole units are saved: on M, stored X 4 with MouseX 10 adds round(3.4) = 3 and
        ' writes 7.
        If LabelType = "L" Then
            ' For L the two drag axes swap, as in the preview.
            SavedX += ActX - Math.Round(MouseY * 0.32)
            SavedY += -ActY - Math.Round(MouseX * 0.32)
        ElseIf LabelType = "M" Then
            SavedX += ActX - Math.Round(MouseX * 0.34)
            SavedY += ActY - Math.Round(MouseY * 0.34)
        ElseIf LabelType = "T" Then
            SavedX += ActX - Math.Round(MouseX * 0.3)
            SavedY += ActY - Math.Round(MouseY * 0.3)
        Else
        End If

        ' Negated back, so the settings hold the same offset the label shows.
        SetXmlAttr("CustPrinter", "X", (-SavedX), "")
        SetXmlAttr("CustPrinter", "Y", (-SavedY), "")

        PrintTestPage(False)

        ' Zeroing the shift after saving makes the preview restart from the new saved offset,
        ' which lblCoord then shows unchanged.
        ActX = 0
        ActY = 0
        MouseX = 0
        MouseY = 0

        pctPreview.Refresh()
        ' Brings the form back to the front after printing.
        Activate()
    End Sub

    ''' <summary>
    ''' From the intro panel to the print panel; the first test page goes to the printer the user
    ''' picks.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        pnlIntro.Hide()
        btnNext.Hide()
        pnlPrint.Show()
        btnAgain.Show()
        PrintTestPage(True)
        Activate()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub
End Class
