Public Class frmSelectDB
    Dim DBName() As String

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf frmSelectDB_Load
        ' okBtn returns DialogResult.OK by itself; this handler runs before the dialog closes.
        AddHandler okBtn.Click, AddressOf okBtn_Click
    End Sub

    ''' <summary>
    ''' The program's databases (those of its database user named brirodor...), the one in use chosen.
    ''' </summary>
    Private Sub frmSelectDB_Load(sender As Object, e As EventArgs)
        Dim dt As DataTable = dbQuery("SHOW DATABASES LIKE 'brirodor%'")
        If IsNothing(dt) Then Exit Sub
        DBName = dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray
        lstDBs.Items.AddRange(DBName)
        lstDBs.SelectedItem = GetXmlAttr("Database", "Name")
    End Sub

    ''' <summary>
    ''' The chosen database becomes the program's (config.xml Database/@Name).
    ''' </summary>
    Private Sub okBtn_Click(sender As Object, e As EventArgs)
        If lstDBs.SelectedIndex = -1 Then
            DialogResult = DialogResult.None
            Exit Sub
        End If
        SetXmlAttr("Database", "Name", DBName(lstDBs.SelectedIndex))
    End Sub

    Private Sub cancelBtn_Click(sender As Object, e As EventArgs) Handles cancelBtn.Click
        Me.Close()
    End Sub

End Class
