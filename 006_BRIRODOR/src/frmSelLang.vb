Public Class frmSelLang
    Friend LangData() As String

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf selectLanguage_Load
        ' btnOK has no DialogResult of its own; Enter also fires it through AcceptButton.
        AddHandler btnOK.Click, AddressOf okBtn_Click
    End Sub

    ''' <summary>
    ''' Lists the program's languages (LangData holds their codes) with the current one selected.
    ''' </summary>
    Private Sub selectLanguage_Load(sender As Object, e As EventArgs)
        LangData = {"EN", "HU", "SK", "CS", "RO", "SL"}
        lstLang.Items.Clear()
        lstLang.Items.AddRange({"English", "Magyar", "Slovenčina", "Čeština", "Română", "Slovenščina"})
        lstLang.SelectedIndex = Math.Max(0, Array.IndexOf(LangData, UCase(SelLang)))
    End Sub

    ''' <summary>
    ''' Saves the language (config.xml Settings/@Language) for the forms and messages.
    ''' </summary>
    Private Sub okBtn_Click(sender As Object, e As EventArgs)
        SelLang = LangData(lstLang.SelectedIndex)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(LCase(SelLang))
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cancelBtn_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
