Public Class FrmLogin
    Private _onlyAdmin As Boolean
    Private _customLogin As Boolean

    Public Sub New()
        Me.New(False, False)
    End Sub
    Public Sub New(onlyAdmin As Boolean, customLogin As Boolean)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _onlyAdmin = onlyAdmin
        _customLogin = customLogin
        ' Mono raises FormClosing as soon as a button sets the dialog result, before its Click
        ' handler runs, so OK closes the form itself once the login succeeded.
        btnOK.DialogResult = DialogResult.None
    End Sub

    Public ReadOnly Property Password As String
        Get
            Return Me.txtPassword.Text
        End Get
    End Property

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not LoginUtility.Login(txtUsername.Text, txtPassword.Text, Not _onlyAdmin, _customLogin) Then
            MessageBox.Show(GetMsg("WrongUsernameOrPassword"), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.SelectAll()
        Else
            canClose = True
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private canClose As Boolean = True

    Private Sub FrmLogin_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = Not canClose
    End Sub

    Private Sub FrmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If _onlyAdmin Then
            Me.txtUsername.Text = "admin"
            Me.txtUsername.Enabled = False
        ElseIf _customLogin Then
            ' The form is shown first because Focus has no effect on a control that is not yet
            ' visible.
            Me.Show()
            Me.txtUsername.Focus()
        Else
            'load last user name
            Me.txtUsername.Text = GetXmlAttr("Login", "LastUser", "", "admin")
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Resets the flag so that a failed attempt does not block Cancel.
        canClose = True
    End Sub
End Class
