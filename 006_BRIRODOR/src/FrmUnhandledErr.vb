''' <summary>
''' Shows an unhandled error's text and lets the user close, copy a report, or email it. Copying and
''' emailing both build the report from the text box, so any edits the user makes there are
''' included.
''' </summary>
Public Class FrmUnhandledErr

    Public Sub New(exception As String)
        InitializeComponent()
        txtError.Text = exception
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSendEmail_Click(sender As Object, e As EventArgs) Handles btnSendEmail.Click

        Try
            ' EscapeDataString encodes characters such as & and = in the report so they cannot
            ' break up the mailto query.
            Process.Start(String.Format("mailto:errorreport@vendor.example?subject={0}&body={1}", _
                                    Uri.EscapeUriString("BRIRODOR Connect - Unhandled exception"), _
                                    Uri.EscapeDataString(generateBody())))
        Catch ex As Exception
            MsgBox("Unable to initialize email sending: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' The report: program version, system, time and the error text.
    ''' </summary>
    Private Function generateBody() As String
        ' The empty entry leaves a blank line between the header lines and the error text.
        Return String.Join(vbCrLf, "BRIRODOR Connect " & Application.ProductVersion, Environment.OSVersion.ToString, Now.ToString(Date_Format), "", txtError.Text)
    End Function

    Private Sub FrmUnhandledErr_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click

        Clipboard.SetText(generateBody())

    End Sub
End Class
