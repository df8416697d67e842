''' <summary>
''' Shows a message dialog configured by a pipe-separated Tag. Field 0 is the message key, field 1
''' is the title key, field 2 is an optional checkbox label key, field 3 is a "1" flag, and field 4
''' is an optional button label key. Each key is resolved through mdlMain.GetMsg. When the box is
''' checked, OK stores a timestamp under RunOnceMsg, keyed by the message key.
''' </summary>
Public Class frmMsg

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmMsg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With no Tag there is nothing to show, so the form closes before any field is read.
        If NZ(Tag, "") = "" Then
            Close()
            Return
        End If
        rtxtMsg.Text = mdlMain.GetMsg(Split(Tag, "|")(0)) & vbCrLf
        Text = Space(4) & mdlMain.GetMsg(Split(Tag, "|")(1))
        If Split(Tag, "|").Count > 2 AndAlso Split(Tag, "|")(2).Length > 0 Then
            chbDontRunAgain.Text = mdlMain.GetMsg(Split(Tag, "|")(2))
        End If
        ' A "1" checks and hides the box, so OK always records the timestamp.
        If Split(Tag, "|").Count > 3 AndAlso Split(Tag, "|")(3) = "1" Then
            chbDontRunAgain.Checked = True
            chbDontRunAgain.Visible = False
        End If
        If Split(Tag, "|").Count > 4 AndAlso Split(Tag, "|")(4).Length > 0 Then
            btnOK.Text = mdlMain.GetMsg(Split(Tag, "|")(4))
        End If

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If chbDontRunAgain.Checked Then
            SetXmlAttr("RunOnceMsg", Split(Tag, "|")(0), Now.ToString("yyyy.MM.dd-HH:mm:ss"), "")
        End If
        Close()
    End Sub

    Private Sub rtxtMsg_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles rtxtMsg.LinkClicked
        Process.Start(e.LinkText)
    End Sub
End Class
