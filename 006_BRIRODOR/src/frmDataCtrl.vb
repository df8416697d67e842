' A correction form that shows a ParcelData in text boxes, paints the boxes of faulty fields red
' and copies edited text back into the parcel. SetData fills the boxes and marks errors. On load,
' the form looks for the first red box: with none it closes, otherwise it scrolls the inner panel
' to that box and focuses it.
Imports CS_Common.Enumerations
Imports VB_Common

Public Class frmDataCtrl

    Friend Function FindFirstErrorTxt() As TextBox
        Dim aGrp() As GroupBox = {grpSender, grpConsig, grpParcel}

        For xMain = 0 To aGrp.Length - 1
            For xSub = 0 To aGrp(xMain).Controls.Count - 1
                ' Pure red is the error marker that SetData applies, so only boxes marked there
                ' are found.
                If aGrp(xMain).Controls(xSub).BackColor.Equals(Color.FromArgb(255, 0, 0)) Then
                    Return aGrp(xMain).Controls(xSub)
                End If
            Next
        Next

        Return Nothing
    End Function

    Friend Sub ClearColor()
        Dim aGrp() As GroupBox = {grpSender, grpConsig, grpParcel}

        For xMain = 0 To aGrp.Length - 1
            For xSub = 0 To aGrp(xMain).Controls.Count - 1
                ' Only controls whose names start with "txt" are reset; other controls keep their
                ' colour.
                If Mid(aGrp(xMain).Controls(xSub).Name, 1, 3) = "txt" Then
                    aGrp(xMain).Controls(xSub).BackColor = Color.White

                End If
            Next
        Next
        lblCurr.Text = ""

    End Sub

    ''' <summary>
    ''' Shows the parcel in the boxes (txtP + field key) and marks the boxes of the faulty fields.
    ''' </summary>
    Friend Sub SetData(p As ParcelData, errKeys As IEnumerable(Of String))
        ClearColor()
        For Each box In FieldBoxes(Me)
            box.Text = GetField(p, box.Name.Substring(4))
            If errKeys.Contains(box.Name.Substring(4)) Then box.BackColor = Color.FromArgb(255, 0, 0)
        Next
        lblCurr.Text = p.Curr
    End Sub

    Friend Sub GetData(ByRef p As ParcelData)
        For Each box In FieldBoxes(Me)
            SetField(p, box.Name.Substring(4), box.Text)
        Next
    End Sub

    Private Sub frmDataCtrl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The scroll unit is 10 pixels, plus 10 spare units. For example, panels 1200 and 400 high
        ' give a maximum of 90.
        vsbPreview.Maximum = ((pnlProcIn.Height - pnlProcess.Height) / 10) + 10

        Dim aTextBox As TextBox = FindFirstErrorTxt()
        If IsNothing(aTextBox) Then
            Me.Close()
        Else
            ' Clamps to the maximum, so a group at Top 950 gives 90, not 95.
            vsbPreview.Value = IIf((aTextBox.Parent.Top / 10) <= vsbPreview.Maximum, aTextBox.Parent.Top / 10, vsbPreview.Maximum)
            Me.Show()
            aTextBox.Focus()
        End If

    End Sub

    Private Sub frmDataCtrl_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Using aPen As New Pen(Color.FromArgb(88, 53, 255))
            e.Graphics.DrawLine(aPen, 0, 375, Me.ClientSize.Width, 375)
        End Using
    End Sub

    Private Sub vsbPreview_ValueChanged(sender As Object, e As EventArgs) Handles vsbPreview.ValueChanged
        ' Value 30 moves the panel to Top -300.
        pnlProcIn.Top = -vsbPreview.Value * 10
    End Sub


End Class
