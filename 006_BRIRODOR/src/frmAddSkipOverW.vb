''' <summary>
''' Dialog that takes its caption and message from a "caption|message" Tag, and on any of its three
''' buttons replaces Tag with the clicked button's Tag, a space and the checkbox state before
''' closing.
''' </summary>
Public Class frmAddSkipOverW
    Private Sub frmAddSkipOverW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not (IsNothing(Me.Tag)) Then
            ' A Tag without exactly one "|" leaves the caption and label as the designer set them.
            If Split(Me.Tag, "|").Length = 2 Then
                Me.Text = Split(Me.Tag, "|")(0)
                Me.lblInfo.Text = Split(Me.Tag, "|")(1)
            End If
        End If
    End Sub

    Private Sub btns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click, btnSkip.Click, btnOverwrite.Click
        Me.Tag = sender.tag & " " & chbAgain.Checked
        Me.Close()
    End Sub
End Class
