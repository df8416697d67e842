Imports BRIRODOR.Utility
Imports BRIRODOR.WSC

''' <summary>
''' Version information (the program's and the installed version of each file the update brought,
''' config.xml Update/Files) and the newsletter setting of an e-mail address, kept by the web service.
''' </summary>
Public Class frmNews

    Private Sub frmNews_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblVersion.Text = String.Format(lblVersion.Text, GetType(frmNews).Assembly.GetName().Version)
        Dim files As Xml.XmlNodeList = GetXmlNodeList("Update/Files/*")
        If IsNothing(files) Then Exit Sub
        For Each f As Xml.XmlNode In files
            lstFiles.Items.Add(f.Name & "  " & f.Attributes("Version")?.Value)
        Next
    End Sub

    Private ReadOnly Property CtrCode As String
        Get
            Return Countries.This.DefaultCountry.CtrCode
        End Get
    End Property

    Private Sub txtEmail_Validated(sender As Object, e As EventArgs) Handles txtEmail.Validated
        chkNewsletter.Checked = txtEmail.Text.Trim.IsValidEmail() AndAlso New PHPWebService().GetNewslettersConf(CtrCode, txtEmail.Text.Trim)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If Not txtEmail.Text.Trim.IsValidEmail() Then
            MsgBox(GetMsg("WrongEmailAddress"), MsgBoxStyle.Exclamation)
        ElseIf New PHPWebService().SetNewslettersConf(CtrCode, txtEmail.Text.Trim, chkNewsletter.Checked, String.Join("|", GetClientNrs())) Then
            Close()
        Else
            MsgBox(GetMsg("NewsletterNotSaved"), MsgBoxStyle.Exclamation)
        End If
    End Sub

End Class
