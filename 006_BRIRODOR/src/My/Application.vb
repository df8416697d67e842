Namespace My

    ''' <summary>
    ''' The start: the splash (frmIntro) stays up through the start-up work (whose last step starts the
    ''' tours data loading in the background), then the language is asked on the first run (no
    ''' Settings/@Language in config.xml), the user logs in, and frmMain opens. A cancelled login ends
    ''' the program.
    ''' </summary>
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim steps As Action() = {
                Sub() If Utility.ConfigMaintenance.This.CheckFile() Then Utility.ConfigMaintenance.This.CreateBackup(),
                Sub() AppSettings.This.LoadSettings(),
                AddressOf CheckDirectories,
                AddressOf DeleteNotNecessaryFiles,
                Sub() OpenDB().Close(),
                Sub() Tours.ToursUtil.This.UpdateToursDatabase_Async()}
            For i As Integer = 0 To steps.Length - 1
                steps(i)()
                If TypeOf SplashScreen Is frmIntro Then CType(SplashScreen, frmIntro).ShowProgress((i + 1) / steps.Length)
            Next
            HideSplashScreen()
            If GetXmlAttr("Settings", "Language") = "" Then frmSelLang.ShowDialog()
            Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(LCase(SelLang))
            e.Cancel = FrmLogin.ShowDialog() <> DialogResult.OK
        End Sub

        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            WriteLog(e.Exception.ToString)
            Using f As New FrmUnhandledErr(e.Exception.ToString)
                f.ShowDialog()
            End Using
        End Sub

    End Class

End Namespace
