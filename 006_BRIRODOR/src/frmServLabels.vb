''' <summary>
''' Shows service label images in a row and records the user's choice not to show them again.
''' Callers set PictNrs and LblLng before the form loads; Load sizes the picture box from the count,
''' Paint draws each resource image, and the checkbox writes its state to the XML settings.
''' </summary>
Public Class frmServLabels
  'INPUT: NOTE: Dim an Integer in numeric order !!!
  Friend LblLng As String = Nothing
  Friend PictNrs() As Integer = Nothing

  Private Sub frmServLabels_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    If IsNothing(PictNrs) OrElse IsNothing(LblLng) Then Return
    ' Three images give 520: each is 160 wide plus a 20 gap, minus the last gap.
    BodyPict.Width = (180 * PictNrs.Length) - 20
    If chbNotAgain.Visible Then
      chbNotAgain.Checked = Val(GetXmlAttr("Services", "NoLabelMsg", "", "")) <> 0
    End If
  End Sub

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    Me.Close()
  End Sub

  Private Sub BodyPict_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BodyPict.Paint
    Dim imgPict As Image
    For ICnt As Integer = 0 To PictNrs.Length - 1
      ' A number such as 7 is padded to "07" in the resource name.
      imgPict = CType(ResMan.GetObject("ServLabel_" & LblLng & PictNrs(ICnt).ToString("00")), Image)
      If Not IsNothing(imgPict) Then
        e.Graphics.DrawImage(imgPict, (160 + 20) * ICnt, 5, 160, 112)
        imgPict.Dispose()
      End If
    Next
  End Sub

  Private Sub chbNotAgain_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbNotAgain.CheckedChanged
    SetXmlAttr("Services", "NoLabelMsg", CStr(Math.Abs(Val(chbNotAgain.Checked))), "")
  End Sub
End Class
