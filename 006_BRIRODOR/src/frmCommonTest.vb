' A dialog that checks whether the program can work in this environment. On Load it runs five
' tests: write access to folders, a download from the update server, a test call to the data
' service, and free pnrange numbers for the domestic and export sides. Each outcome is stored in
' TestResults as OK or Failed, and Paint later draws a tick or cross beside the matching row
' label. The "TT" labels beside each row show a help message taken from their Tag when clicked,
' and turn red while hovered.
Imports BRIRODOR.WSC


Public Class frmCommonTest

    Private TestResults As TestResults_Type
    ''' <summary>
    ''' Both icons are loaded once per form instance and reused on every repaint.
    ''' </summary>
    Private imgOK As System.Drawing.Image = CType(ResMan.GetObject("ok"), System.Drawing.Image)
    Private imgX As System.Drawing.Image = CType(ResMan.GetObject("x"), System.Drawing.Image)



    ''' <summary>
    ''' NoResult is the zero value, so a row whose test never ran draws no icon.
    ''' </summary>
    Private Enum Test_OK_Results_Type As Byte
        NoResult
        OK
        Failed
    End Enum


    Private Structure TestResults_Type
        Friend WRights As Test_OK_Results_Type
        Friend LiveUpdate As Test_OK_Results_Type
        Friend DataTransfer As Test_OK_Results_Type
        Friend PclRangeNat As Test_OK_Results_Type
        Friend PclRangeExp As Test_OK_Results_Type
    End Structure


    Public Sub New()

        InitializeComponent()

        ' The folder and data-transfer help labels get a handler that inserts folder paths into
        ' their message; the other three show their message unchanged.
        AddHandler Load, AddressOf frmCommonTest_Load
        AddHandler lblFoldersTT.Click, AddressOf lblTT_Spec_Click
        AddHandler lblUpdateTT.Click, AddressOf lblsTT_Click
        AddHandler lblDataTransferTT.Click, AddressOf lblTT_Spec_Click
        AddHandler lblPclRangeNatTT.Click, AddressOf lblsTT_Click
        AddHandler lblPclRangeExpTT.Click, AddressOf lblsTT_Click

    End Sub

    ''' <summary>
    ''' Shared by the write-access test and the folder help message, so both always name the same
    ''' folders.
    ''' </summary>
    Private ReadOnly TestFolders As String() = {Application.StartupPath, DataSendingTmpFolder}

    ''' <summary>
    ''' Runs every test as the dialog opens; Paint draws the results beside the rows.
    ''' </summary>
    Private Sub frmCommonTest_Load(sender As Object, e As EventArgs)
        Cursor = Cursors.WaitCursor
        ' All stops at the first folder that fails, so later folders are not touched after a
        ' failure.
        TestResults.WRights = Result(TestFolders.All(AddressOf TestOneFolder))
        TestResults.LiveUpdate = Result(TestLiveUpdate())
        TestResults.DataTransfer = Result(TestDataTransfer())
        TestResults.PclRangeNat = Result(TestPclRange(0))
        TestResults.PclRangeExp = Result(TestPclRange(1))
        Cursor = Cursors.Default
    End Sub

    Private Function Result(ok As Boolean) As Test_OK_Results_Type
        Return If(ok, Test_OK_Results_Type.OK, Test_OK_Results_Type.Failed)
    End Function

    ''' <summary>
    ''' The update server answers the request for update.xml; an empty answer (no update) counts.
    ''' </summary>
    Private Function TestLiveUpdate() As Boolean
        Dim phpSvc As New PHPWebService, failed As Boolean
        ' The lambda captures the local flag, so any error reported through the event during the
        ' download marks the test as failed and is also logged.
        AddHandler phpSvc.ErrorOccured, Sub(s, ex)
                                            failed = True
                                            phpWebSvcErrHandler(s, ex)
                                        End Sub
        ' GetTempFileName creates an empty file that serves as the download target.
        Dim tmp As String = IO.Path.GetTempFileName()
        phpSvc.DownloadUpdateFile(Global.BRIRODOR.Update.Updater.GetUpdateType(), "update.xml", tmp)
        ' Removes the target and a ".gz" file of the same name, so the test leaves no files
        ' behind.
        TryKill({tmp, tmp & ".gz"})
        Return Not failed
    End Function

    ''' <summary>
    ''' A domestic (Export 0) or export range of a client of the default country has free numbers.
    ''' </summary>
    Private Function TestPclRange(Export As Integer) As Boolean
        ' A row qualifies only if it still has a number left: nextnr 100 with tonr 100 leaves one
        ' and matches, while nextnr 101 does not.
        Dim dt As DataTable = dbQuery("SELECT clientnr FROM pnrange WHERE export=? AND nextnr<=tonr", Export)
        ' A query that returns Nothing counts as failure, and only the default country's clients
        ' count.
        Return Not IsNothing(dt) AndAlso dt.Rows.Cast(Of DataRow).Any(Function(r) CnrToCtrCode(CStr(r(0))) = getDefaultCtrCode())
    End Function

    Private Function getDefaultCtrCode() As String
        Return GetXmlAttr("defaultCountry", "CtrCode", "", "HU")
    End Function

    ''' <summary>
    ''' The notes of the folder and data-transfer tests name the folders they write to.
    ''' </summary>
    Private Sub lblTT_Spec_Click(sender As Object, e As EventArgs)
        ' For the folder label both paths appear one per line; the data-transfer label shows only
        ' DataSendingTmpFolder. The message from the Tag fills its {0} placeholder with this text.
        Dim folders As String = If(sender Is lblFoldersTT, String.Join(vbCrLf, TestFolders), DataSendingTmpFolder)
        MessageBox.Show(String.Format(GetMsg(sender.Tag), folders), GetMsg("InfoTitle"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub lblsTT_Click(sender As Object, e As EventArgs)
        MessageBox.Show(GetMsg(sender.Tag), GetMsg("InfoTitle"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    Private Function TestOneFolder(ByVal FolderName As String) As Boolean

        ' A fixed name, so an existing test.test in the folder is overwritten and then deleted.
        Dim testFile As String = IO.Path.Combine(FolderName, "test.test")

        Try
            If Not System.IO.Directory.Exists(FolderName) Then System.IO.Directory.CreateDirectory(FolderName)
            IO.File.WriteAllText(testFile, "Test")
            If IO.File.ReadAllText(testFile) <> "Test" Then Return False
            ' Attributes are reset before Delete so that a read-only flag cannot block it.
            IO.File.SetAttributes(testFile, IO.FileAttributes.Normal)
            IO.File.Delete(testFile)
            If IO.File.Exists(testFile) Then Return False
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function


    Private Function TestDataTransfer() As Boolean

        Dim CtrCodeID As String = CStr(getDefaultCtrCode())
        Dim phpSvc As New PHPWebService

        'errokezelés bekötése
        AddHandler phpSvc.ErrorOccured, AddressOf phpWebSvcErrHandler

        ' Only a successful test stores HttpDataSending=1; a failure leaves the setting as it was.
        If phpSvc.Test(CtrCodeID) Then
            SetXmlAttr("Settings", "HttpDataSending", CStr(1), "")
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub phpWebSvcErrHandler(sender As WSC.PHPWebService, ex As Exception)

        ' Logs the whole exception text, so the details go to the log instead of the dialog.
        WriteLog($"CommonTest - {ex}")

    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        Me.Close()

    End Sub

    Private Sub frmCommonTest_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

        ' Reassigned for every label in the loop, because each label matches one branch.
        Dim TestResultToDraw As Test_OK_Results_Type = Nothing

        For Each l As Label In {lblFolders, lblUpdate, lblDataTransfer, lblPclRangeNat, lblPclRangeExp}
            If l Is lblFolders Then
                TestResultToDraw = TestResults.WRights
            ElseIf l Is lblUpdate Then
                TestResultToDraw = TestResults.LiveUpdate
            ElseIf l Is lblDataTransfer Then
                TestResultToDraw = TestResults.DataTransfer
            ElseIf l Is lblPclRangeNat Then
                TestResultToDraw = TestResults.PclRangeNat
            ElseIf l Is lblPclRangeExp Then
                TestResultToDraw = TestResults.PclRangeExp
            End If

            If TestResultToDraw = Test_OK_Results_Type.OK Then
                ' The left margin is mirrored on the right: with a width of 400 and a Left of 12,
                ' the 20×20 tick sits at x=358.
                e.Graphics.DrawImage(imgOK, Me.ClientSize.Width - 30 - lblFolders.Left, l.Top, 20, 20)
            ElseIf TestResultToDraw = Test_OK_Results_Type.Failed Then
                ' The 30×30 cross is moved 5 left and 5 up so that its centre (W−20−L, Top+10)
                ' matches the tick's.
                e.Graphics.DrawImage(imgX, Me.ClientSize.Width - 35 - lblFolders.Left, l.Top - 5, 30, 30)
            End If
        Next

    End Sub

    Private Sub lblsTT_MouseEnter(sender As Object, e As EventArgs) Handles lblPclRangeExpTT.MouseEnter, lblPclRangeNatTT.MouseEnter, lblUpdateTT.MouseEnter, lblFoldersTT.MouseEnter, lblDataTransferTT.MouseEnter

        DirectCast(sender, Label).ForeColor = Color.Red

    End Sub

    Private Sub lblsTT_MouseLeave(sender As Object, e As EventArgs) Handles lblPclRangeExpTT.MouseLeave, lblPclRangeNatTT.MouseLeave, lblUpdateTT.MouseLeave, lblFoldersTT.MouseLeave, lblDataTransferTT.MouseLeave

        ' Restores the form's colour rather than a fixed one, undoing the red set on MouseEnter.
        DirectCast(sender, Label).ForeColor = Me.ForeColor

    End Sub


End Class
