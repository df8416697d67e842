''' <summary>
''' Asks for confirmation before deleting every row of the clients table, and requires the stored
''' deletion password when one exists. OK succeeds only if that check passes and the delete returns
''' more than -1, which closes the dialog with OK. The help picture's mouse events set HelpStat and
''' refresh the picture, so its Paint handler redraws it through DrawButton.
''' </summary>
Public Class frmEmptyDb
    Public Sub New()
        InitializeComponent()
        ' okBtn_Click has no Handles clause, so this line alone connects it to the button.
        AddHandler okBtn.Click, AddressOf okBtn_Click
    End Sub

    ''' <summary>
    ''' lezárás
    ''' </summary>
    Private Sub cancelBtn_Click(sender As System.Object, e As System.EventArgs) Handles cancelBtn.Click
        Close()
    End Sub

    Private Sub pctHelp_MouseDown(sender As Object, e As MouseEventArgs) Handles pctHelp.MouseDown
        HelpStat = 0
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseEnter(sender As Object, e As EventArgs) Handles pctHelp.MouseEnter
        HelpStat = 2
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseLeave(sender As Object, e As EventArgs) Handles pctHelp.MouseLeave
        HelpStat = 1
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseUp(sender As Object, e As MouseEventArgs) Handles pctHelp.MouseUp
        HelpStat = 2
        pctHelp.Refresh()
        ' Help opens on release, after the redraw.
        ShowHelp("#_3.5_Törzsadatok_törlése:")
    End Sub

    Private Sub pctHelp_Paint(sender As Object, e As PaintEventArgs) Handles pctHelp.Paint
        DrawButton(pctHelp, e.Graphics)
    End Sub

    Private Sub frmEmptyDb_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Deletes the master data, the address book of senders and consignees, when the deletion
    ''' password (if one is set) is given.
    ''' </summary>
    Private Sub okBtn_Click(sender As Object, e As EventArgs)
        Dim pwd As String = DeletionPwd()
        ' An empty stored password skips this check.
        If pwd <> "" AndAlso oldPwd.Text <> pwd Then
            MessageBox.Show(GetMsg("WrongPassword"), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            oldPwd.SelectAll()
            Exit Sub
        End If
        ' On -1 no result is set, so the dialog stays open.
        If dbExec("DELETE FROM clients") > -1 Then DialogResult = DialogResult.OK
    End Sub
End Class
