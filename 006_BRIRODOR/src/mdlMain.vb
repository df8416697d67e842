' Shared helpers for the program, gathered in one module. They cover parcel pricing from
' prices.xml, combo box, array and file utilities, dialog wrappers, and ODBC access to the local
' parcel database. All database work goes through runOnDB, which GetDBData, ExecOnDB, dbQuery and
' dbExec wrap. runOnDB opens its connections with OpenDB, which builds the schema once per process
' before handing out any connection. Parcel numbers are reserved from pnrange by GetParcelNrs,
' which gives each one its CreateCtrlNum check digit and pads it with ParcelNrFormat.
' DeleteAndFreeParcelNr hands numbers back, and the duplicate and shop-return functions use the
' numbers GetParcelNrs hands out. Settings are read from config.xml through mdlXml, texts come
' through GetMsg, and errors are appended to errors.log by WriteLog.
Option Explicit On
Imports BRIRODOR.DataTypes
Imports BRIRODOR.Services
Imports BRIRODOR.Utility
Imports System.Data.Odbc

Partial Module mdlMain

    ''' <summary>
    ''' Loaded from the resource DLL next to the executable when the module is first used. If that
    ''' DLL cannot be loaded, the first access to any member of mdlMain fails. GetLastResItemNr and
    ''' SetResImg look items up in it by name.
    ''' </summary>
    Public ResMan As New Resources.ResourceManager("BRIRODOR.ConnectResources", System.Reflection.Assembly.LoadFrom(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BRIRODOR.Connect.Resources.dll")))
    ''' <summary>
    ''' The thread object is created together with the module but is not started here. A Thread can
    ''' be started only once, so a second run of WSC.ParcelStatuses.Update needs a new thread.
    ''' </summary>
    Public UpdateStThread As New Threading.Thread(AddressOf WSC.ParcelStatuses.Update)
    ''' <summary>
    ''' Captured while the module's fields are initialised. It is therefore the thread that first
    ''' touches mdlMain, which is not necessarily the one that runs the message loop.
    ''' </summary>
    Private mainThread As Threading.Thread = Threading.Thread.CurrentThread
    ''' <summary>
    ''' Service ids using the numbering of SvcID further down, for example 2 is PSS, 16 is SVC_24H
    ''' and 40 is SM3.
    ''' </summary>
    Public defaultableSvc As Integer() = {2, 3, 5, 9, 15, 16, 17, 18, 19, 24, 25, 26, 27, 31, 40, 46}
    ''' <summary>
    ''' The year-first order makes stored timestamps such as the imported and deleted columns sort
    ''' chronologically even when they are compared as text.
    ''' </summary>
    Public Const Date_Format = "yyyy.MM.dd-HH:mm:ss"
    ''' <summary>
    ''' Appended as PWD to the ODBC connection string in OpenDB, because the ConnectionString kept
    ''' in config.xml carries no password.
    ''' </summary>
    Public Const DBPWD = "<DB_PASSWORD>"

    ''' <summary>
    ''' A format for LinkToClientRegion, whose {0} receives the country code of the default country.
    ''' </summary>
    Public Const LINKFORMAT_TO_CUSTOMS_CLEARANCE As String = "http://weboffice.example/qdr/connectclient/entrycustoms?ctrcode={0}"
    ''' <summary>
    ''' Has no placeholder, so the String.Format in LinkToClientRegion returns it unchanged.
    ''' </summary>
    Public Const LINKFORMAT_TO_QUALITY_DAMAGE_REPORT As String = "http://weboffice.example/QDR"

    ''' <summary>
    ''' Lower-case column names that duplicateParcel never copies. The pipes on both sides let
    ''' Contains("|" &amp; name &amp; "|") match whole names only, so a column named nr is not
    ''' caught by parcelnr.
    ''' </summary>
    Private Const EXCLUDED_FROM_DUPL = "|iclientnr|clientnr|firstpnr|parcelnr|imported|printed|deleted|datasent|parcelcost|emailsent|smssent|realweight|stcode|stdate|stinfo|returntosender|pcname|username|"
    ''' <summary>
    ''' Excluded only for shop returns. The test is made on the source column's name before
    ''' getDestColname swaps from_ and to_, so the source's to_matchcode is dropped rather than
    ''' copied into from_matchcode.
    ''' </summary>
    Private Const EXCLUDED_FROM_DUPL_SRS = "|to_matchcode|cod|curr|codref|smsnr|from_email|email|sendemail|depo|sortinginfo|b2c|driver|info|"

    Public Delegate Sub myPBarHide_Type()

    ''' <summary>
    ''' Sorts ListView rows by the text of one sub-item column. String.Compare here is
    ''' case-sensitive and uses the current culture.
    ''' </summary>
    Public Class ListViewItemComparer
        Implements IComparer
        Private col As Integer
        Public Sub New(Column As Integer)
            col = Column
        End Sub

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42106 ' Function doesn't return a value on all code paths
        ''' <summary>
        ''' If the cast or the sub-item index fails, the exception is swallowed and the function
        ''' ends without a Return. It then yields 0, so the two rows count as equal and keep their
        ''' relative order.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Try

                Return [String].Compare(DirectCast(x, ListViewItem).SubItems(col).Text, DirectCast(y, ListViewItem).SubItems(col).Text)
            Catch
            End Try
        End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42106 ' Function doesn't return a value on all code paths

    End Class

    ''' <summary>
    ''' A plain holder for a parcel number, its client reference and the first parcel number of its
    ''' shipment.
    ''' </summary>
    Public Class Pcl_Ref_Record
        Public Sub New(parcelNr As String, clientRef As String, firstPNr As String)
            _parcelNr = parcelNr
            _clientRef = clientRef
            _firstPNr = firstPNr
        End Sub

        Private _parcelNr As String

        Public Property ParcelNr As String
            Get
                Return _parcelNr
            End Get
            Set(value As String)
                _parcelNr = value
            End Set
        End Property

        Private _firstPNr As String

        Public Property FirstPNr As String
            Get
                Return _firstPNr
            End Get
            Set(value As String)
                _firstPNr = value
            End Set
        End Property

        Private _clientRef As String

        Public Property ClientRef As String
            Get
                Return _clientRef
            End Get
            Set(value As String)
                _clientRef = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Derives a price from prices.xml in the program folder and returns 0 when there is no file,
    ''' no matching table or no readable price. The result is a base price from the weight tables,
    ''' an overweight surcharge, and a COD fee when CodSum is above 0.
    ''' </summary>
    Public Function GetPrice(ParcelCount As Integer, Weight As Double, CodSum As Double, CodCurr As String) As Double

        Dim MyPriceFName As String = Application.StartupPath & "\prices.xml"
        Dim BasicPrice As Double

        If Not IO.File.Exists(MyPriceFName) Then Return 0.0

        ' A price file that has no EUR COD table is deleted after its read-only flag is cleared,
        ' and 0 is returned for this call.
        If IsNothing(mdlXml.GetXmlNodeList("CodPrices/*[@Curr='" & "EUR" & "']", MyPriceFName)) Then
            IO.File.SetAttributes(MyPriceFName, IO.FileAttributes.Normal)
            IO.File.Delete(MyPriceFName)
            Return 0.0
        End If

        ' Str always writes a '.' decimal separator and a leading space for positive values. Trim
        ' removes the space so the number can go straight into the XPath text.
        Dim strWeight As String = Replace(Trim(Str(Weight)), ",", ".")
        Dim strCod As String = Replace(Trim(Str(CodSum)), ",", ".")
        ' Picks the parcel-count band whose From/To attributes contain ParcelCount, then the
        ' weight band inside it that contains Weight. The first match supplies the Price.
        Dim Nodes As Xml.XmlNodeList = mdlXml.GetXmlNodeList("WeightTables/*[@From<=" & ParcelCount & " and @To>=" & ParcelCount & "]/*[@From<=" & strWeight & " and @To>=" & strWeight & "]", MyPriceFName)

        If IsNothing(Nodes) Then
            Return 0.0
        Else
            Try
                BasicPrice = CDbl(Nodes(0).Attributes("Price").Value)
            Catch ex As Exception
                Return 0.0
            End Try
        End If

        ' Weight above OverFrom adds OverPrice per unit over the limit. For example OverFrom 40,
        ' OverPrice 0.5 and Weight 45 add (45-40)*0.5 = 2.5 to the band price. An absent attribute
        ' reads as 0 through Val.
        Dim Overwhelm As Double = Val(mdlXml.GetXmlAttr("WeightTables", "OverFrom", MyPriceFName, ""))
        If Weight > Overwhelm Then BasicPrice += (Weight - Overwhelm) * Val(mdlXml.GetXmlAttr("WeightTables", "OverPrice", MyPriceFName, ""))

        ' The COD table is chosen by currency and then by the band that contains CodSum. When
        ' there is no band or no price, the base price alone is returned.
        If CodSum > 0 Then
            Nodes = mdlXml.GetXmlNodeList("CodPrices/*[@Curr='" & CodCurr & "']/*[@From<=" & strCod & " and @To>=" & strCod & "]", MyPriceFName)
            If IsNothing(Nodes) Then
                Return BasicPrice
            Else
                Dim CodPrice As String
                Try
                    CodPrice = Nodes(0).Attributes("Price").Value
                Catch ex As Exception
                    Return BasicPrice
                End Try
                ' A price ending in "%" is multiplied by CodSum, with Val reading its leading
                ' number. Any other price is added as a fixed amount, so base 10 with CodPrice "3"
                ' gives 13.
                If CodPrice.EndsWith("%") Then
                    Return BasicPrice + (CodSum * Val(CodPrice))
                Else
                    Return BasicPrice + Val(CodPrice)
                End If
            End If
        Else
            Return BasicPrice
        End If

    End Function

    ''' <summary>
    ''' Compares each cell only with the previous row's value, so only adjacent duplicates are
    ''' renamed and the rows should already be sorted on that column. A run A, A, A, B becomes A, A
    ''' (1), A (2), B, because LastVal keeps the unsuffixed value while a run continues.
    ''' </summary>
    Public Sub RenameDuplItems(ByRef srcData As DataTable, ParamArray ColNum() As Integer)
        Dim LastVal As String = ""
        Dim LastDup As Integer = 1
        Dim MyDupTable As DataTable = srcData.Copy

        For Each MyCol As Integer In ColNum
            For MyRow As Integer = 0 To MyDupTable.Rows.Count - 1
                If MyDupTable.Rows(MyRow)(MyCol).ToString = LastVal Then
                    MyDupTable.Rows(MyRow)(MyCol) = LastVal & " (" & LastDup & ")"
                    LastDup += 1
                Else
                    LastVal = CType(MyDupTable.Rows(MyRow)(MyCol), String)
                    LastDup = 1
                End If
            Next
        Next

        ' The work is done on a copy that then replaces the caller's reference. The original
        ' DataTable object itself is not changed.
        srcData = MyDupTable

    End Sub

    ''' <summary>
    ''' The array version matches case-insensitively but writes the first spelling of a run with the
    ''' suffix. For example "x", "X", "x" becomes "x", "x (1)", "x (2)".
    ''' </summary>
    Public Sub RenameDuplItems(ByRef srcData() As String)
        Dim LastVal As String = ""
        Dim LastDup As Integer = 1

        For MyInd As Integer = 0 To srcData.Length - 1
            If srcData(MyInd).ToLower = LastVal.ToLower Then
                srcData(MyInd) = LastVal & " (" & LastDup & ")"
                LastDup += 1
            Else
                LastVal = srcData(MyInd)
                LastDup = 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Expects cmbSel.Tag to hold an array of keys in the same order as the items. The first key
    ''' equal to SearchString, ignoring case, selects that index. Without a match both the selection
    ''' and the text are cleared.
    ''' </summary>
    Public Sub SelectCmbItem(ByRef cmbSel As ComboBox, SearchString As String)
        If IsNothing(cmbSel.Tag) Then Exit Sub

        For MyItem As Long = 0 To UBound(cmbSel.Tag) Step 1
            If LCase(cmbSel.Tag(MyItem)) = LCase(SearchString) Then
                cmbSel.SelectedIndex = CInt(MyItem)
                Exit Sub
            End If
        Next

        cmbSel.SelectedIndex = -1
        cmbSel.Text = ""
    End Sub

    ''' <summary>
    ''' ClDatas has to be in the same order as the combo's items. CID is compared exactly, so case
    ''' matters here.
    ''' </summary>
    Public Sub SelectCmbItemByClData(ByRef cmbSel As ComboBox, ClDatas() As ClientData, SearchString As String)
        If IsNothing(ClDatas) Then Exit Sub

        For MyInd As Long = 0 To UBound(ClDatas) Step 1
            If ClDatas(CInt(MyInd)).CID = SearchString Then
                cmbSel.SelectedIndex = CInt(MyInd)
                Exit Sub
            End If
        Next

        cmbSel.Text = ""
        cmbSel.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' FindString returns the first item that starts with SearchString, ignoring case. When nothing
    ''' matches, the typed text is selected and the current selection is left as it is.
    ''' </summary>
    Public Sub SelectCmbItemByText(ByRef cmbSel As ComboBox, SearchString As String)
        With cmbSel
            Dim TextIdx As Integer = .FindString(SearchString)
            If TextIdx = -1 Then
                .SelectAll()
            Else
                .SelectedIndex = TextIdx
            End If
        End With

    End Sub

    Public HelpStat As Byte

    ''' <summary>
    ''' Maps the listed Central European accented letters to their base letters one Replace at a
    ''' time. Any other character, accented or not, passes through unchanged.
    ''' </summary>
    Public Function MakeItAscii(NonAscii As String) As String
        Dim strBuffer As String = NonAscii

        strBuffer = Replace(strBuffer, "é", "e")
        strBuffer = Replace(strBuffer, "É", "E")
        strBuffer = Replace(strBuffer, "ě", "e")
        strBuffer = Replace(strBuffer, "Ě", "E")
        strBuffer = Replace(strBuffer, "á", "a")
        strBuffer = Replace(strBuffer, "Á", "A")
        strBuffer = Replace(strBuffer, "ä", "a")
        strBuffer = Replace(strBuffer, "Ä", "A")
        strBuffer = Replace(strBuffer, "í", "i")
        strBuffer = Replace(strBuffer, "Í", "I")
        strBuffer = Replace(strBuffer, "ý", "y")
        strBuffer = Replace(strBuffer, "Ý", "Y")
        strBuffer = Replace(strBuffer, "ó", "o")
        strBuffer = Replace(strBuffer, "Ó", "O")
        strBuffer = Replace(strBuffer, "ö", "o")
        strBuffer = Replace(strBuffer, "Ö", "O")
        strBuffer = Replace(strBuffer, "ő", "o")
        strBuffer = Replace(strBuffer, "Ő", "O")
        strBuffer = Replace(strBuffer, "ú", "u")
        strBuffer = Replace(strBuffer, "Ú", "U")
        strBuffer = Replace(strBuffer, "ü", "u")
        strBuffer = Replace(strBuffer, "Ü", "U")
        strBuffer = Replace(strBuffer, "ű", "u")
        strBuffer = Replace(strBuffer, "Ű", "U")
        strBuffer = Replace(strBuffer, "ŕ", "r")
        strBuffer = Replace(strBuffer, "Ŕ", "R")
        strBuffer = Replace(strBuffer, "ř", "r")
        strBuffer = Replace(strBuffer, "Ř", "R")
        strBuffer = Replace(strBuffer, "ť", "t")
        strBuffer = Replace(strBuffer, "Ť", "T")
        strBuffer = Replace(strBuffer, "š", "s")
        strBuffer = Replace(strBuffer, "Š", "S")
        strBuffer = Replace(strBuffer, "ĺ", "l")
        strBuffer = Replace(strBuffer, "Ĺ", "L")
        strBuffer = Replace(strBuffer, "ľ", "l")
        strBuffer = Replace(strBuffer, "Ľ", "L")
        strBuffer = Replace(strBuffer, "č", "c")
        strBuffer = Replace(strBuffer, "Č", "C")
        strBuffer = Replace(strBuffer, "ň", "n")
        strBuffer = Replace(strBuffer, "Ň", "N")
        strBuffer = Replace(strBuffer, "ž", "z")
        strBuffer = Replace(strBuffer, "Ž", "Z")

        Return strBuffer
    End Function

    ''' <summary>
    ''' Shadows VB's IsNumeric for unqualified calls inside this module. Because it uses And, the
    ''' CType is still evaluated for Nothing, but TryParse of Nothing returns False. Parsing follows
    ''' the current culture.
    ''' </summary>
    Public Function IsNumeric(strIn As Object) As Boolean
        Dim tmpVal As Double
        Return strIn IsNot Nothing And Double.TryParse(CType(strIn, String), tmpVal)
    End Function

    ''' <summary>
    ''' Refills every given combo with the same items. A Nothing array leaves the combos untouched,
    ''' while an empty array clears them.
    ''' </summary>
    Public Sub FillComboFromArray(strItems() As String, ParamArray AllcmbSel() As ComboBox)
        If IsNothing(strItems) Then Exit Sub
        For Each cmbSel As ComboBox In AllcmbSel
            With cmbSel
                .BeginUpdate()
                ' The old selection is put back after the refill when the new items still contain
                ' it. A failure while doing so is ignored, leaving no selection.
                Dim ItBuff As Object = cmbSel.SelectedItem
                .Items.Clear()
                .Text = ""
                If strItems.Length > 0 Then .Items.AddRange(strItems)
                Try
                    cmbSel.SelectedItem = ItBuff
                Catch ex As Exception

                End Try
                .EndUpdate()
            End With
        Next
    End Sub

    Public Sub UnSet(ParamArray cmbSels() As ComboBox)
        For MyInd As Integer = 0 To cmbSels.Length - 1
            With cmbSels(MyInd)
                .SelectedIndex = -1
                .Text = ""
            End With
        Next
    End Sub

    ''' <summary>
    ''' Computes a check digit from alternating digit positions. The digits at odd positions are
    ''' summed and tripled, the digits at even positions are added, and 1 is added on top. A
    ''' non-digit counts as 0 through Val. For "123" this gives (1+3)*3 + 2 + 1 = 15, 15 mod 10 = 5,
    ''' and 10 - 5 = 5, so the check digit is "5".
    ''' </summary>
    Public Function CreateCtrlNum(strBarcode As String) As String
        Dim strCtrlNum As String
        Dim lngSum1 As Integer = 0
        Dim lngSum2 As Integer = 0
        Dim lngSum As Integer = 0
        Dim lngMod As Integer = 0
        Dim MyInd As Byte

        For MyInd = 1 To Len(strBarcode) Step 2
            lngSum1 += CInt(Val(Mid(strBarcode, MyInd, 1)))
        Next
        lngSum1 *= 3        'Az összeg megszorozása 3-al.

        For MyInd = 2 To Len(strBarcode) Step 2
            lngSum2 += CInt(Val(Mid(strBarcode, MyInd, 1)))
        Next

        lngSum = lngSum1 + lngSum2 + 1  '1-et hozzáadunk.

        lngMod = lngSum Mod 10			'Vesszük az eredmény mod 10-et.
        strCtrlNum = Trim(Str(10 - lngMod))			'10-ből ha a 2.sorban számolt mod 10 értékét kivonjuk,
        '1-10 közötti eredményt kapunk, s ez az ellenőrző szám.
        If CDbl(strCtrlNum) = 10 Then strCtrlNum = CStr(0)

        CreateCtrlNum = strCtrlNum
    End Function

    ''' <summary>
    ''' Adds the field's offset from the print layout file to the CustPrinter offset from the
    ''' default settings file and scales the sum by 3.937. For example 10 and 2 give 47.244. Missing
    ''' attributes count as 0.
    ''' </summary>
    Public Function GetPosition(PrintFile As String, Section As String, FieldName As String, XorY As String) As Double
        Return (Val(mdlXml.GetXmlAttr(Section & "/" & FieldName, XorY, PrintFile, "")) + Val(mdlXml.GetXmlAttr("CustPrinter", XorY, "", ""))) * 3.937
    End Function

    Public Function GetFileFromDlg(Optional OpenOrSave As String = "Open", Optional FName As String = "",
                                   Optional Filter As String = "", Optional DefExt As String = "",
                                   Optional WindowTitle As String = "", Optional InitialDirectory As String = "") As String
        ' Kept late-bound so that one code path can set properties on either dialog type. Only
        ' "open", in any case, gives an OpenFileDialog. Every other value gives a SaveFileDialog,
        ' and only that one receives DefExt.
        Dim MyDlg As Object = New Object
        Select Case LCase(OpenOrSave)
            Case "open"
                MyDlg = New OpenFileDialog
            Case Else
                MyDlg = New SaveFileDialog
                MyDlg.DefaultExt = DefExt
        End Select
        If WindowTitle <> "" Then MyDlg.Title = WindowTitle
        MyDlg.Filter = Filter
        MyDlg.FileName = FName
        MyDlg.InitialDirectory = InitialDirectory
        ' Any result other than OK, cancel included, returns "". The dialog is disposed either
        ' way.
        If MyDlg.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
            GetFileFromDlg = ""
        Else
            GetFileFromDlg = MyDlg.FileName
        End If
        MyDlg.Dispose()
    End Function

    Public Function GetFolderFromDlg(Optional FPath As String = "", Optional Info As String = "") As String

        Dim MyDlg = New FolderBrowserDialog
        If Info <> "" Then MyDlg.Description = Info

        ' A start folder that does not exist is ignored and the dialog's own default is used
        ' instead.
        If IO.Directory.Exists(FPath) Then MyDlg.SelectedPath = FPath

        If MyDlg.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
            GetFolderFromDlg = ""
        Else
            GetFolderFromDlg = MyDlg.SelectedPath
        End If

        MyDlg.Dispose()

    End Function

    ''' <summary>
    ''' Every file is tried even after a failure. The result is True only when each one is gone, so
    ''' an empty array gives True and Nothing gives False.
    ''' </summary>
    Public Function TryKill(FilesForKill() As String) As Boolean
        If IsNothing(FilesForKill) Then Return False
        Dim MySuccKill As Integer = 0
        For Each MyFile As String In FilesForKill
            If TryKill(MyFile) Then MySuccKill += 1
        Next
        Return (MySuccKill = FilesForKill.Length)
    End Function
    ''' <summary>
    ''' A file that is already absent counts as success.
    ''' </summary>
    Public Function TryKill(FileForKill As String) As Boolean
        If Not IO.File.Exists(FileForKill) Then Return True

        Try
            ' Attributes such as read-only are cleared first so that the deletion is not refused.
            ' A failure here is ignored and left to Kill to report.
            IO.File.SetAttributes(FileForKill, System.IO.FileAttributes.Normal)
        Catch ex As Exception

        End Try
        Try
            Kill(FileForKill)
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks the row's table for the column name without regard to case.
    ''' </summary>
    Public Function ExistField(MyDataRow As DataRow, strField As String) As Boolean
        For MyInd As Integer = 0 To MyDataRow.Table.Columns.Count - 1
            If LCase(MyDataRow.Table.Columns(MyInd).ColumnName) = LCase(strField) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Passes address, city, zip and country code to frmChangeZip through its Tag and reads the Tag
    ''' back after the dialog closes. The form therefore has to leave a string in the Tag for the
    ''' result.
    ''' </summary>
    Public Function ShowZipForm(ParentForm As Form, Address As String, City As String, Zip As String, IsoCode As String) As String
        Dim tmpBuff As String() = New String() {Address, City, Zip, IsoCode}
        Dim MyZipForm = New frmChangeZip
        MyZipForm.Tag = tmpBuff

        If Not IsNothing(ParentForm) Then
            MyZipForm.ShowDialog(ParentForm)
        Else
            MyZipForm.ShowDialog()
        End If
        ShowZipForm = CStr(MyZipForm.Tag)
        MyZipForm.Dispose()
        MyZipForm = Nothing
    End Function

    ''' <summary>
    ''' Grows the array by one and puts MyItem last. A Nothing array becomes a one-element array.
    ''' </summary>
    Public Sub AddItemToArray(ByRef MyArray() As String, MyItem As String)
        If IsNothing(MyArray) Then
            ReDim MyArray(0)
        Else
            ReDim Preserve MyArray(MyArray.Length)
        End If
        MyArray(UBound(MyArray)) = MyItem
    End Sub

    ''' <summary>
    ''' Only CZ and SK codes, compared case-sensitively, are reformatted. Spaces are removed and the
    ''' digits are laid out as "000 00", so "81101" becomes "811 01". Val stops at the first
    ''' non-digit, and a short value gets leading zeros.
    ''' </summary>
    Public Function FormatZipCode(ctrCode As String, zipCode As String) As String
        If String.IsNullOrEmpty(ctrCode) OrElse String.IsNullOrEmpty(zipCode) Then Return zipCode
        If ctrCode = "CZ" Or ctrCode = "SK" Then
            Return Format(Val(zipCode.Replace(" ", "")), "000 00")
        Else
            Return zipCode
        End If
    End Function

    ''' <summary>
    ''' Snaps a value to whole or half units using its cents after rounding to two decimals. Cents
    ''' 0-24 go down, 25-74 go to .5 and 75-99 go up, so 12.30 gives 12.5, 12.80 gives 13 and 12.20
    ''' gives 12.
    ''' </summary>
    Public Function RoundTo50(Expression As Double) As Double
        Dim RoundedVal As Double = Math.Round(Expression, 2)
        Dim Fraction As Byte = CByte((RoundedVal - Math.Floor(RoundedVal)) * 100)
        If Fraction >= 0 And Fraction <= 24 Then
            Return Math.Floor(RoundedVal)
        ElseIf Fraction >= 25 And Fraction <= 74 Then
            Return Math.Floor(RoundedVal) + 0.5
        Else
            Return Math.Ceiling(RoundedVal)
        End If
    End Function

    ''' <summary>
    ''' A zero amount or a missing currency record gives 0. An amount up to codData.Round is raised
    ''' to Round itself, so with Round 5 an amount of 3 becomes 5.
    ''' </summary>
    Public Function RoundCod(CodValue As Double, codData As CODItem) As Double
        If CodValue = 0 Then
            Return 0
        ElseIf IsNothing(codData) Then
            Return 0
        ElseIf CodValue <= Convert.ToDouble(codData.Round) Then
            Return Convert.ToDouble(codData.Round)
        Else
            Select Case codData.Round
                Case 0.5D
                    Return RoundTo50(CodValue)
                Case Else
                    ' Rounds to the nearest multiple of Round, so with Round 5 an amount of 123
                    ' gives 125. Math.Round sends midpoints to the even quotient, so 12.5 gives
                    ' 2.5, then 2, then 10.
                    Return Math.Round(Math.Round(CodValue / Convert.ToDouble(codData.Round)) * Convert.ToDouble(codData.Round), 2)
            End Select
        End If
    End Function

    ''' <summary>
    ''' Deletes the file "_" in the program folder and rewrites it from the embedded text, one line
    ''' per '#'-separated piece. Deleting first makes the appending writes start from an empty file.
    ''' </summary>
    Private Sub CreateKey()
        TryKill(Application.StartupPath & "\_")
        Dim KeyLines As String() = Split("<SSH_PRIVATE_KEY_LINES>", "#")
        For Each KeyLine As String In KeyLines
            AddRowToFile(Application.StartupPath & "\_", KeyLine, Nothing, True, True)
        Next
    End Sub

    ''' <summary>
    ''' A number is rewritten through Str with a '.' separator, and anything else is wrapped in
    ''' single quotes. Parse uses the same culture as the IsNumeric test, so the two agree. For
    ''' example "abc" gives "'abc'".
    ''' </summary>
    Public Function ModifyNotNum(Expression As String) As String
        If IsNumeric(Expression) Then
            Return Trim(Str(Double.Parse(Expression)))
        Else
            Return "'" & Expression & "'"
        End If
    End Function

    ''' <summary>
    ''' Builds an array one element shorter without the item at Index; an Index past the end removes
    ''' the last item. With length 4 and Index 1, element 0 is copied, then elements 2 and 3 move to
    ''' positions 1 and 2. A one-element array becomes empty.
    ''' </summary>
    Public Sub RemoveItemFromArray(ByRef SelArray() As ClientData, Index As Integer)
        If Index > SelArray.Length - 1 Then Index = CInt(SelArray.Length - 1)
        Dim WorkArr(SelArray.Length - 2) As ClientData
        Array.Copy(SelArray, WorkArr, Index)
        Array.Copy(SelArray, Index + 1, WorkArr, Index, SelArray.Length - 1 - Index)
        SelArray = WorkArr
    End Sub
    Public Sub RemoveItemFromArray(ByRef SelArray() As ParcelData, Index As Integer)
        If Index > SelArray.Length - 1 Then Index = CInt(SelArray.Length - 1)
        Dim WorkArr(SelArray.Length - 2) As ParcelData
        Array.Copy(SelArray, WorkArr, Index)
        Array.Copy(SelArray, Index + 1, WorkArr, Index, SelArray.Length - 1 - Index)
        SelArray = WorkArr
    End Sub

    ''' <summary>
    ''' Returns True only when the folder was created by this call. A folder that already exists
    ''' gives False, just like a failure.
    ''' </summary>
    Public Function TryMkDir(Folder As String) As Boolean
        If Not IO.Directory.Exists(Folder) Then
            Try
                MkDir(Folder)
            Catch
                Return False
            End Try
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Overwrites an existing destination file. Any exception gives False.
    ''' </summary>
    Public Function TryCopy(Source As String, Destination As String) As Boolean
        Try
            IO.File.Copy(Source, Destination, True)
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' An error paints the box red and moves focus to it, so the user lands on the field. Clearing
    ''' always sets white rather than the control's earlier colour.
    ''' </summary>
    Public Sub SetErrColor(ByRef SelObj As TextBox, IsErr As Boolean)
        If IsErr Then
            SelObj.BackColor = Color.FromArgb(255, 0, 0)
            SelObj.Focus()
        Else
            SelObj.BackColor = Color.White
        End If
    End Sub

    Public Sub SetErrColor(ByRef SelObj As ComboBox, IsErr As Boolean)
        If IsErr Then
            SelObj.BackColor = Color.FromArgb(255, 0, 0)
            SelObj.Focus()
        Else
            SelObj.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds lstDest from lstSource and skips items equal to any of the given exceptions. A
    ''' Nothing destination gets a new ListBox, which the caller receives through ByRef.
    ''' </summary>
    Public Sub CopyLstItemsToLst(lstSource As ListBox, ByRef lstDest As ListBox, ParamArray [Except]() As String)
        If IsNothing(lstDest) Then lstDest = New ListBox
        lstDest.Items.Clear()
        Dim MustSkip As Boolean
        For MyInd As Integer = 0 To lstSource.Items.Count - 1
            MustSkip = False
            For Each itNotToCopy As String In [Except]
                If lstSource.Items(MyInd) = itNotToCopy Then
                    MustSkip = True
                    Exit For
                End If
            Next
            If Not MustSkip Then lstDest.Items.Add(lstSource.Items(MyInd))
        Next
    End Sub

    ''' <summary>
    ''' Shows the notification and sets the exit code the process will report when it ends.
    ''' </summary>
    Private Sub showParamsPrintNotif(exitCode As Integer, message As String)
        NotificationUtils.Notification.This.Show("BRIRODOR Connect", message, 5)
        Environment.ExitCode = exitCode
    End Sub

    ''' <summary>
    ''' Returns the full paths of the extracted entries, or Nothing when the component cannot be
    ''' unlocked, the archive cannot be opened, or fewer files are written. DestPath gets a trailing
    ''' backslash so that the paths combine correctly.
    ''' </summary>
    Public Function UnZipFile(SourceFile As String, DestPath As String, Optional Password As String = Nothing, Optional DelOrig As Boolean = False) As String()
        If Not DestPath.EndsWith("\") Then DestPath &= "\"
        Using objZip As New Chilkat.Zip
            With objZip
                If Not .UnlockComponent("<CHILKAT_UNLOCK_CODE>") Then Return Nothing
                If Not IsNothing(Password) Then .SetPassword(Password)
                If Not .OpenZip(SourceFile) Then Return Nothing
                Dim AllFiles As New List(Of String)
                For MyInd As Integer = 0 To .FileCount - 1
                    ' The target paths are collected from the entry names before extraction, so
                    ' the array reflects the archive's contents.
                    AllFiles.Add(IO.Path.Combine(DestPath, .GetEntryByIndex(MyInd).FileName))
                Next
                Dim AllFNames() As String = AllFiles.ToArray

                ' Success requires Unzip to report exactly as many files as the archive has
                ' entries.
                If .Unzip(DestPath) = AllFNames.Length Then
                    UnZipFile = AllFNames
                Else
                    UnZipFile = Nothing
                    Dim ErrLog As String = objZip.LastErrorText
                End If

                .CloseZip()
            End With
        End Using
        ' The archive is deleted only when DelOrig is set and the extraction succeeded.
        If DelOrig And Not IsNothing(UnZipFile) Then TryKill(SourceFile)
    End Function

    ''' <summary>
    ''' File.Open with only a mode asks for read and write access without sharing. The test
    ''' therefore fails for a file that another process holds open, and for a read-only file as
    ''' well.
    ''' </summary>
    Public Function TestFileRead(oneFile As String) As Boolean
        If Not IO.File.Exists(oneFile) Then
            Return False
        End If
        Try
            IO.File.Open(oneFile, IO.FileMode.Open).Close()
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Lists files whose Version in update.xml is greater than the installed one. Dotted numeric
    ''' versions are compared by component, so "1.10" counts as greater than "1.9"; others as text.
    ''' </summary>
    Public Function NeedToUpdate() As String()
        Dim ToUpdate As String = ""
        ' Walks the children of update.xml's root. Each child's Version is compared with the
        ' installed one stored under Update/Files/<name> in the default settings file.
        For Each MyFile As Xml.XmlNode In mdlXml.GetXmlNodeList("*", Application.StartupPath & "\update.xml")
            If MyFile.Attributes("Version").Value <> "" Then
                If isNewerVersion(MyFile.Attributes("Version").Value, mdlXml.GetXmlAttr("Update/Files/" & MyFile.Name, "Version", "", "")) Then ToUpdate &= "|" & MyFile.Name
            End If
        Next

        If Len(ToUpdate) = 0 Then
            NeedToUpdate = Nothing
        Else
            ' Names are collected as "|a.dll|b.exe". Mid drops the leading bar before the split,
            ' giving {"a.dll", "b.exe"}.
            NeedToUpdate = Split(Mid(ToUpdate, 2), "|")
        End If
    End Function

    ''' <summary>
    ''' Version.TryParse needs at least two parts. A single number such as "7" therefore falls
    ''' through to plain string comparison, as does any version that is not numeric.
    ''' </summary>
    Private Function isNewerVersion(newVer As String, oldVer As String) As Boolean
        Dim nv As Version = Nothing
        Dim ov As Version = Nothing
        If Version.TryParse(newVer, nv) AndAlso Version.TryParse(oldVer, ov) Then Return nv > ov
        Return newVer > oldVer
    End Function

    ''' <summary>
    ''' Reuses frmInput in text mode, with the text box shown and the date picker hidden. Cancel
    ''' gives Nothing, while OK with an empty box gives "".
    ''' </summary>
    Public Function GetInputVal(Title As String, Optional ParentForm As Form = Nothing, Optional DefVal As String = "") As String

        Dim MyFrm As New frmInput, ObjRet As DialogResult
        With MyFrm
            .lblTitle.Text = Title
            .txtValue.Text = DefVal
            .txtValue.Show()
            .dtpSel.Hide()
            ObjRet = .ShowDialog(ParentForm)
            If ObjRet = DialogResult.OK Then
                GetInputVal = .txtValue.Text
            Else
                GetInputVal = Nothing
            End If
            .Dispose()
        End With

    End Function

    ''' <summary>
    ''' Probes ItemName01, ItemName02 and so on until a name is missing. The count of consecutive
    ''' items is returned, so Tip01 and Tip02 without Tip03 give 2, and no Tip01 gives 0.
    ''' </summary>
    Public Function GetLastResItemNr(ItemName As String) As Integer
        Dim MyNum As Integer = 0
        Do
            MyNum += 1
        Loop While Not IsNothing(ResMan.GetObject(ItemName & Format(MyNum, "00")))
        Return MyNum - 1
    End Function

    Public Function CreateFoldersByDate(RootFolder As String) As String
        Dim DateStrBase() As String = {Now.ToString("yyyy"), Now.ToString("yyyy.MM"), Now.ToString("yyyy.MM.dd")}
        ' The path is Root\yyyy\yyyy.MM\yyyy.MM.dd. CreateDirectory makes every missing level, and
        ' if it fails the root itself is returned.
        Dim ThisDate As String = IO.Path.Combine(RootFolder, DateStrBase(0) & "\" & DateStrBase(1) & "\" & DateStrBase(2))
        If Not IO.Directory.Exists(ThisDate) Then
            Try
                IO.Directory.CreateDirectory(ThisDate)
            Catch
                Return RootFolder
            End Try
        End If
        Return ThisDate
    End Function

    ''' <summary>
    ''' When the first dot is at position 8 or later, the text is cut to its first 7 characters plus
    ''' its last 4. So "longfilename.txt" becomes "longfil.txt". A text without a dot, or with an
    ''' earlier dot, is returned unchanged. The whole string passed in is treated this way.
    ''' </summary>
    Public Function MakeDosFile(FPath As String) As String

        If InStr(FPath, ".") < 8 Then
            Return FPath
        Else
            Return Mid(FPath, 1, 7) & Mid(FPath, Len(FPath) - 3)
        End If

    End Function

    ''' <summary>
    ''' Inserts a counter before the last dot until the name is free. If "a.txt" exists, the result
    ''' is "a1.txt", then "a2.txt". FPath is expected to have an extension.
    ''' </summary>
    Public Function GetNewFName(FPath As String) As String
        If Not IO.File.Exists(FPath) Then Return FPath

        Dim FName As String
        Dim Idx As Integer = 0

        Do
            Idx += 1
            FName = Mid(FPath, 1, InStrRev(FPath, ".") - 1) & Idx & Mid(FPath, InStrRev(FPath, "."))
        Loop While IO.File.Exists(FName)

        Return FName
    End Function

    ''' <summary>
    ''' Reads an attribute without a null check at the call site, giving "" for a missing attribute.
    ''' </summary>
    Public Function MyAttrVal(MyAttr As Xml.XmlAttribute) As String
        If Not IsNothing(MyAttr) Then
            Return MyAttr.Value
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Sets 1-based positions and the total count on each parcel. This should run after parcels are
    ''' added to or removed from the array, for example after RemoveItemFromArray.
    ''' </summary>
    Public Sub ReNumPDatas(ByRef PDatas() As ParcelData)
        For MyInd As Integer = 0 To PDatas.Length - 1
            PDatas(MyInd).PNum = MyInd + 1
            PDatas(MyInd).PCount = CShort(PDatas.Length)
        Next
    End Sub

    ''' <summary>
    ''' Any exception from the recursive walk is swallowed, so a failing form leaves the rest
    ''' possibly unchanged.
    ''' </summary>
    Public Sub ManageOwnedForms(ByRef ParentForm As Form, ShowIt As Boolean)
        Try
            manageOwnedForms_Handled(ParentForm, ShowIt)
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Sets visibility on each owned form and then recurses, so forms owned by owned forms follow
    ''' too.
    ''' </summary>
    Private Sub manageOwnedForms_Handled(ByRef ParentForm As Form, ShowIt As Boolean)
        With ParentForm
            If .OwnedForms.Length > 0 Then
                For MyInd As Integer = 0 To .OwnedForms.Length - 1
                    .OwnedForms(MyInd).Visible = ShowIt
                    manageOwnedForms_Handled(.OwnedForms(MyInd), ShowIt)
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Appends a time-stamped line. If the file cannot be written, AddRowToFile returns False and
    ''' the text is lost without notice.
    ''' </summary>
    Public Sub WriteLog(LogText As String)
        AddRowToFile(Application.StartupPath & "\errors.log", Format(Now, "yyyy.MM.dd HH:mm:ss") & " - " & LogText, Nothing, True, True)
    End Sub

    ''' <summary>
    ''' All over an empty sequence is True, so this also holds when pnrange has no client numbers at
    ''' all.
    ''' </summary>
    Public Function ClientCountriesAll(CtrCode As String) As Boolean
        Return GetClientCountries.All(Function(cc) cc = CtrCode)
    End Function

    ''' <summary>
    ''' Diacritics are removed before the placeholders are replaced, and the placeholders are
    ''' matched without regard to case. "Parcel #parcelnr#, COD #cod#" becomes "Parcel
    ''' &lt;number&gt;, COD &lt;amount&gt; &lt;currency&gt;".
    ''' </summary>
    Friend Function prepareCustomSMSText(baseText As String, p As ParcelData) As String
        If String.IsNullOrEmpty(baseText) OrElse IsNothing(p) Then
            Return baseText
        End If
        Dim tmpMsg As String = BRIRODOR.Utility.Common.RemoveDiacritics(baseText)
        tmpMsg = Replace(tmpMsg, "#ParcelNr#", p.ParcelNr, 1, -1, CompareMethod.Text)
        tmpMsg = Replace(tmpMsg, "#COD#", p.Cod & " " & p.Curr, 1, -1, CompareMethod.Text)
        Return tmpMsg
    End Function

    ''' <summary>
    ''' given a column of the source table,
    ''' return that column's name such as it is in the destination table;
    ''' for most cases the column names are the same
    ''' </summary>
    Private Function getDestColname(origColName As String, forShopReturn As Boolean) As String
        origColName = origColName.ToLower
        If Not forShopReturn Then
            Return origColName
        End If
        ' In a shop return the prefixes are swapped, so from_name is written to to_name and to_zip
        ' to from_zip.
        If origColName.StartsWith("from_") Then
            Return origColName.Replace("from_", "to_")
        ElseIf origColName.StartsWith("to_") Then
            Return origColName.Replace("to_", "from_")
        Else
            Return origColName
        End If
    End Function

    ''' <param name="parcelNrs">parcel numbers to duplicate and print</param>
    ''' <returns>success</returns>
    Public Function PrintSRSLabel(parcelNrs As List(Of String)) As Boolean
        ' duplicateParcel fills the list through ByRef with the new numbers. Only those numbers
        ' are then given to PrintLabels, and nothing is printed when duplication fails.
        Dim parcelNrDuplsPlaceholder As List(Of String)
        If duplicateParcel(parcelNrs, True, parcelNrDuplsPlaceholder) Then
            Dim MyPDatas As ParcelData() = Nothing
            Return PrintLabels(MyPDatas, Nothing, parcelNrDuplsPlaceholder, Nothing, False, Nothing, True)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Here the shop-return parcels are built from the given ParcelData instead of rows already in
    ''' the database.
    ''' </summary>
    Public Function PrintSRSLabel(pData As List(Of ParcelData)) As Boolean
        Dim parcelNrDuplsPlaceholder As List(Of String)
        If duplicateParcelDataForShopReturn(pData, parcelNrDuplsPlaceholder) Then
            Dim MyPDatas As ParcelData() = Nothing
            Return PrintLabels(MyPDatas, Nothing, parcelNrDuplsPlaceholder, Nothing, False, Nothing, True)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns one entry per shipment, keyed by firstpnr, whose value joins "&lt;service name&gt;
    ''' (&lt;info&gt;)" with "; ". Service ids 1 (SvcID.COD) and 99 are left out. A missing table or
    ''' missing names gives an empty collection.
    ''' </summary>
    Public Function GetListOfServices(svcData As DataTable) As SafeDictionary(Of String, String)
        If IsNothing(svcData) Then
            Return New SafeDictionary(Of String, String)
        End If
        Dim defSvcNames As SafeDictionary(Of String, String) = getServiceNames()

        If IsNothing(defSvcNames) Then
            Return New SafeDictionary(Of String, String)
        End If

        Dim sids As SafeDictionary(Of String, String) =
            svcData.Rows.Cast(Of DataRow).GroupBy(Function(r) Convert.ToString(r("firstpnr"))).Select(Function(kvp) New KeyValuePair(Of String, String)(kvp.Key, String.Join("; ", kvp.Where(
                                                                                            Function(r) r("serviceid") <> "99" And
                                                                                                        r("serviceid") <> "1") _
                                                                                        .Select(Function(r) $"{defSvcNames(CStr(r("serviceid")))} ({r("info")})") _
                                                                                        .ToArray()))).ToSafeDictionary(Function(kvp) kvp.Key, Function(kvp) kvp.Value)
        Return sids
    End Function

    ''' <summary>
    ''' Maps SID to GLOID with '#' removed from services.xml's Names/item nodes. Items without
    ''' either attribute, and SIDs 1 and 99, are skipped. A later item with the same SID overwrites
    ''' an earlier one.
    ''' </summary>
    Public Function getServiceNames() As SafeDictionary(Of String, String)
        Dim mySvcDoc As Xml.XmlDocument = mdlXml.OpenXmlFile(Application.StartupPath & "\services.xml", True)
        If IsNothing(mySvcDoc) Then
            Return New SafeDictionary(Of String, String)
        End If
        Dim defSvcNames As New SafeDictionary(Of String, String)
        For Each svc As Xml.XmlNode In mySvcDoc.DocumentElement.SelectNodes("Names/item")
            If Not IsNothing(svc.Attributes("SID")) AndAlso Not IsNothing(svc.Attributes("GLOID")) AndAlso svc.Attributes("SID").Value <> "99" AndAlso svc.Attributes("SID").Value <> "1" Then
                defSvcNames(svc.Attributes("SID").Value) = svc.Attributes("GLOID").Value.Replace("#", "")
            End If
        Next
        mySvcDoc = Nothing
        Return defSvcNames
    End Function

    ''' <summary>
    ''' Unlike GetListOfServices, this groups by the table's first column and also drops id 0, which
    ''' any non-numeric id becomes through Val. Each remaining id is looked up in services.xml for
    ''' its name. Nothing is returned when there is no table or no services.xml.
    ''' </summary>
    Public Function GetAllServInString(svcData As DataTable) As Dictionary(Of String, String)
        If IsNothing(svcData) Then
            Return Nothing
        End If
        Dim mySvcDoc As Xml.XmlDocument = mdlXml.OpenXmlFile(Application.StartupPath & "\services.xml", True)
        If IsNothing(mySvcDoc) Then
            Return Nothing
        End If
        Dim ServList As Dictionary(Of String, String) = svcData.Rows.Cast(Of DataRow).Where(Function(r) Val(Convert.ToString(r("serviceid"))) <> 99 AndAlso Val(Convert.ToString(r("serviceid"))) <> 1 AndAlso Val(Convert.ToString(r("serviceid"))) <> 0).GroupBy(Function(r) r(0)).Select(Function(grp) New KeyValuePair(Of String, String)(grp.Key, String.Join("; ", grp.Select(Function(r) mySvcDoc.DocumentElement.SelectSingleNode("Names/item[@SID='" & CStr(r("serviceid")) & "']").Attributes("GLOID").Value.Replace("#", "")).ToArray()))).ToDictionary(Function(grp) grp.Key, Function(grp) grp.Value)
        mySvcDoc = Nothing
        Return ServList
    End Function

    ''' <summary>
    ''' Shows frmSpecAnswer with custom captions on its two buttons and returns the dialog result.
    ''' </summary>
    Public Function ShowSpecMsg(Msg As String, YesText As String, NoText As String, Optional Owner As Form = Nothing) As DialogResult
        With New frmSpecAnswer
            .lblInfo.Text = Msg
            .btnYes.Text = YesText
            .btnNo.Text = NoText
            ShowSpecMsg = .ShowDialog(Owner)
            .Dispose()
        End With
    End Function
    Public Function GetTextFromFile(FName As String, Optional FileEncoding As System.Text.Encoding = Nothing) As String
        ' ASCII is the default encoding, so bytes above 127 are decoded as '?'. Read errors are
        ' logged and give Nothing.
        If IsNothing(FileEncoding) Then FileEncoding = System.Text.Encoding.ASCII

        Dim MyRead As IO.StreamReader

        Try
            MyRead = New IO.StreamReader(FName, FileEncoding)
            GetTextFromFile = MyRead.ReadToEnd()
        Catch ex As Exception
            WriteLog("GetTextFromFile - " & ex.Message)
            Return Nothing
        End Try

        MyRead.Close()

    End Function
    Public Function GetDataFromFile(FName As String) As Byte()
        Try
            Dim fs As New IO.FileStream(FName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Dim br As New IO.BinaryReader(fs)
            ' Reads the whole file while allowing others to read it. A file too long for CInt
            ' fails in the conversion and, like any other error, is logged and gives Nothing.
            GetDataFromFile = br.ReadBytes(CInt(fs.Length))
            fs.Close()
            br.Close()
        Catch ex As Exception
            WriteLog("GetDataFromFile - " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub SetResImg(ByRef objSource As PictureBox, ObjName As String)
        Try
            ' A resource of another type throws, which is ignored, and the old image stays. A
            ' missing name makes GetObject return Nothing, which clears the image.
            objSource.Image = CType(ResMan.GetObject(ObjName), Image)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Prints each ClientRef*.pdf in the PrintPDF source folder through the configured program.
    ''' Nothing happens when AppPath is empty.
    ''' </summary>
    Public Sub PrintPDFDoc(ClientRef As String)
        'Print the PDF doc
        Dim PDFApp As String = mdlXml.GetXmlAttr("PrintPDF", "AppPath", "", "")
        If Trim(PDFApp) = "" Then Exit Sub
        Dim PDFDir As String = mdlXml.GetXmlAttr("PrintPDF", "PDFSourceDir", "", "")
        ' Any DeleteAfter value that Val reads as non-zero deletes each file after printing.
        Dim blnKill As Boolean = Val(mdlXml.GetXmlAttr("PrintPDF", "DeleteAfter", "", "")) <> 0

        If Not IO.File.Exists(PDFApp) Then
            MsgBox("NoFile")
        End If
        If Not IO.Directory.Exists(PDFDir) Then
            MsgBox("NoDir")
        End If
        ' Both messages may appear before the exit, one for a missing program and one for a
        ' missing folder.
        If Not IO.File.Exists(PDFApp) Or Not IO.Directory.Exists(PDFDir) Then Exit Sub
        Dim PrintProcId As Integer
        Dim PrintProc As Process
        Dim PDFFiles As String() = IO.Directory.GetFiles(PDFDir, ClientRef & "*.pdf")

        For Each File As String In PDFFiles
            ' Shell returns the started process's id. After a 3-second wait, a process that is
            ' still running is asked to close its main window.
            PrintProcId = Shell("""" & PDFApp & """ /t """ & File & """", AppWinStyle.NormalFocus)
            Threading.Thread.Sleep(3000)
            Application.DoEvents()
            Try
                ' GetProcessById throws ArgumentException when the process has already ended,
                ' which is handled as having nothing to close.
                PrintProc = Process.GetProcessById(PrintProcId)
            Catch ex As ArgumentException
                PrintProc = Nothing
            End Try
            If Not IsNothing(PrintProc) Then PrintProc.CloseMainWindow()
            Threading.Thread.Sleep(1000)
            Application.DoEvents()
            If blnKill Then TryKill(File)
        Next
    End Sub

    ''' <summary>
    ''' Tries up to five times and stops at the first result other than -1. -1 means every try hit a
    ''' database error.
    ''' </summary>
    Public Function GetNextID(TableName As String, FieldName As String) As Long
        For MyRetry = 1 To 5
            GetNextID = _GetNextID(TableName, FieldName)
            If GetNextID > -1 Then Exit Function
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Lists each checked service that is not Nothing as its GLOID without the leading '#',
    ''' followed by its Info in parentheses. The entries are joined with buff as the separator.
    ''' </summary>
    Private Function composeSvcString(svcs As Dictionary(Of Integer, ServType)) As String
        If IsNothing(svcs) Then Return ""
        Dim buff As String = ""
        Return String.Join(buff, svcs.Where(Function(svc) Not IsNothing(svc.Value) AndAlso svc.Value.Checked).Select(Function(svc) $"{svc.Value.GLOID.TrimStart("#"c)}({svc.Value.Info})").ToArray())
    End Function

    ''' <summary>
    ''' Values are the service ids stored in the services table's serviceid column. duplicateParcel,
    ''' for example, looks for 2 (PSS) and 3 (PRS). Some numbers, such as 22, 30 and 32, have no
    ''' member.
    ''' </summary>
    Public Enum SvcID As Integer
        COD = 1
        PSS = 2
        PRS = 3
        XS = 4
        SZL = 5
        IDS = 6
        DS = 7
        INS = 8
        T12 = 9
        B2C = 10
        SBS = 11
        DDS = 12
        SDS = 13
        SAT = 14
        AOS = 15
        SVC_24H = 16
        EXW = 17
        SM1 = 18
        SM2 = 19
        DAW = 20
        NTF = 21
        LDS = 23
        CS1 = 24
        TGS = 25
        FDS = 26
        FSS = 27
        PSD = 28
        DPV = 29
        SRT = 31
        T09 = 33
        T10 = 34
        EKR = 35
        ADR = 36
        MCC = 37
        PCO = 38
        PCC = 39
        SM3 = 40
        PRA = 41
    End Enum

    ''' <summary>
    ''' Checks the digit count without spaces for the listed countries. Codes are compared
    ''' case-sensitively, and any other country always passes. "811 01" for SK has 5 digits and
    ''' gives True.
    ''' </summary>
    Public Function CheckZipLength(CtrCode As String, ZipCode As String) As Boolean
        Dim ZipLen As Integer

        Select Case CtrCode
            Case "HU", "SI"
                ZipLen = 4
            Case "SK", "CZ", "PL", "HR", "RS"
                ZipLen = 5
            Case "RO"
                ZipLen = 6
            Case Else
                Return True
        End Select

        Return (Len(Replace(ZipCode, " ", "")) = ZipLen)

    End Function

    ''' <summary>
    ''' Gives Nothing for an unknown sid. A name starting with a digit gets the "srv_" prefix, so
    ''' "12X" would become "srv_12X".
    ''' </summary>
    Public Function GetDefSvcName(sid As Integer) As String
        Dim svcItem As servicesItem = ServicesUtil.Instance.Data.Names.FirstOrDefault(Function(i) i.SID = sid)
        If IsNothing(svcItem) Then
            Return Nothing
        Else
            Dim svcName As String = svcItem.GLOID.TrimStart("#"c)
            If IsNumeric(svcName.Substring(0, 1)) Then
                Return "srv_" & svcName
            Else
                Return svcName
            End If
        End If
    End Function

    ''' <summary>
    ''' Only the form's top-level controls and top-level menu items are switched. WinForms treats
    ''' children as disabled while their parent is disabled.
    ''' </summary>
    Public Sub EnableCtrls(MyForm As Form, Enable As Boolean)
        For Each MyCtrl As Control In MyForm.Controls
            MyCtrl.Enabled = Enable
        Next

        If Not IsNothing(MyForm.Menu) Then
            For Each MyMnuItem As MenuItem In MyForm.Menu.MenuItems
                MyMnuItem.Enabled = Enable
            Next
        End If
    End Sub

    ''' <summary>
    ''' Built on first use by IsYes. Only its keys matter, as a lookup set, and its values are never
    ''' read.
    ''' </summary>
    Private yesList As Dictionary(Of String, Boolean) = Nothing
    Public Function IsYes(value As String) As Boolean
        If IsNothing(yesList) Then
            Dim yesWords As String() = {"1", "true", "t", "yes", "y",
                                 "igen", "ano", "jo", "jj", "da", "ja", "potvrda",
                                 "jest",
                                 "resnicno",
                                 "utanvet",
                                 "uv",
                                 "cod",
                                 "ramburs", "dob", "dobierka", "dobirka",
                                 "odkupnina",
                                 "pouzeca"}
            yesList = yesWords.ToDictionary(Function(k) k, Function(v) False)
        End If
        ' The value is lower-cased and stripped of diacritics, then must match a word exactly.
        ' "Igen" gives True, while a value with surrounding spaces gives False, because nothing
        ' trims it.
        Return Not String.IsNullOrEmpty(value) AndAlso
            yesList.ContainsKey(BRIRODOR.Utility.Common.RemoveDiacritics(value.ToLower))
    End Function

    ''' <summary>
    ''' Returns True whatever ClientNr is.
    ''' </summary>
    Public Function EnabledPNRangeOrder(Optional ClientNr As String = "") As Boolean

        Return True

    End Function

    Public Sub FillCodePageCmb(ByRef cmbCodePage As ComboBox)
        With cmbCodePage
            .Items.Clear()
            .Items.AddRange(New String() {"Ascii", "GB18030", "unicode", "UTF-16BE", "UTF-7",
                                              "UTF-8", "Windows-1252", "Windows-1250", "IBM850",
                                              "IBM852", "iso-8859-1", "iso-8859-2"})
        End With
        ' Preselects the code page stored for CSV export by prefix match. Without a match only the
        ' text is selected.
        mdlMain.SelectCmbItemByText(cmbCodePage, mdlXml.GetXmlAttr("CsvExport", "CodePage", "", ""))
    End Sub

#Region "Local database"
    ''' <summary>
    ''' dbReady records that the schema has been created in this process. dbLock makes sure only one
    ''' thread does that work.
    ''' </summary>
    Private dbReady As Boolean = False
    Private ReadOnly dbLock As New Object

    ''' <summary>
    ''' Opens a connection to the program's database: config.xml Database/@ConnectionString (ODBC,
    ''' without the password) and Database/@Name. The first call of the process creates the
    ''' database and its missing tables from schema.sql. Backslashes in string literals are plain
    ''' characters, so doubling the quotes (PrepareCharField) is all the quoting SQL text needs.
    ''' </summary>
    Public Function OpenDB() As OdbcConnection
        ' Settings are read on every call, so a changed config.xml takes effect at the next
        ' connection.
        Dim cs As String = GetXmlAttr("Database", "ConnectionString") & ";PWD=" & DBPWD
        ' The name is quoted with backticks and any backtick inside it is doubled, so it is safe
        ' as a single identifier in CREATE DATABASE and USE.
        Dim name As String = "`" & GetXmlAttr("Database", "Name").Replace("`", "``") & "`"
        SyncLock dbLock
            ' If any statement throws, dbReady stays False and the exception reaches the caller,
            ' so the next call runs the whole schema again. The script therefore relies on CREATE
            ' ... IF NOT EXISTS style statements.
            If Not dbReady Then
                Using con As New OdbcConnection(cs)
                    con.Open()
                    Dim sqls As New List(Of String) From {"CREATE DATABASE IF NOT EXISTS " & name, "USE " & name}
                    ' The script is split at every ';', so no statement in schema.sql may contain
                    ' a ';' inside a literal.
                    sqls.AddRange(IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "schema.sql")).Split(";"c).Where(Function(s) s.Trim <> ""))
                    For Each sql As String In sqls
                        Using cmd As New OdbcCommand(sql, con)
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                End Using
                dbReady = True
            End If
        End SyncLock
        ' For the connection string the quoting is undone: the backticks are stripped and the
        ' doubled ones become single again.
        Dim dbCon As New OdbcConnection(cs & ";DATABASE=" & name.Trim("`"c).Replace("``", "`"))
        dbCon.Open()
        ' Set on each new session, because the mode only holds for that connection.
        ' PrepareCharField's quoting depends on it.
        Using cmd As New OdbcCommand("SET SESSION sql_mode=CONCAT(@@sql_mode, ',NO_BACKSLASH_ESCAPES')", dbCon)
            cmd.ExecuteNonQuery()
        End Using
        Return dbCon
    End Function

    ''' <summary>
    ''' Runs SQL with its ? parameters on DBCon, or on a connection of its own; Fill gets the rows
    ''' of a query. Returns the affected (or read) row count, -1 on an error, which goes to
    ''' errors.log, to a message box with ShowErrMsg, and to the caller with ThrowErr. A given
    ''' connection is closed afterwards with CloseCon.
    ''' </summary>
    Private Function runOnDB(SQL As String, Prms As Object(), ShowErrMsg As Boolean, DBCon As OdbcConnection, CloseCon As Boolean, ThrowErr As Boolean, Fill As DataTable) As Integer
        ' A connection opened here always belongs to this call. It is closed in Finally even after
        ' a Return or a rethrow.
        Dim ownCon As Boolean = IsNothing(DBCon)
        Try
            If ownCon Then DBCon = OpenDB()
            Using cmd As New OdbcCommand(SQL, DBCon)
                If Not IsNothing(Prms) Then
                    For Each p As Object In Prms
                        ' Parameters are positional '?' markers filled in order, and Nothing
                        ' becomes DBNull so that it is stored as SQL null.
                        cmd.Parameters.AddWithValue("?", If(p, DBNull.Value))
                    Next
                End If
                ' Without a Fill table the statement's affected row count is returned. With one,
                ' the count of rows the adapter loaded is returned.
                If IsNothing(Fill) Then Return cmd.ExecuteNonQuery()
                Using da As New OdbcDataAdapter(cmd)
                    Return da.Fill(Fill)
                End Using
            End Using
        Catch ex As Exception
            WriteLog("DB - " & ex.Message & " - " & SQL)
            If ShowErrMsg Then MessageBox.Show(ex.Message, "DB Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If ThrowErr Then Throw
            Return -1
        Finally
            ' A caller's connection is closed only when CloseCon is set. ExecOnDB always passes
            ' False, so a caller's connection stays open for later statements.
            If Not IsNothing(DBCon) AndAlso (ownCon OrElse CloseCon) Then DBCon.Close()
        End Try
    End Function

    ''' <summary>
    ''' The rows of a query, or Nothing on an error (see runOnDB for the arguments).
    ''' </summary>
    Public Function GetDBData(SQL As String, Optional ShowErrMsg As Boolean = True, Optional DBCon As OdbcConnection = Nothing, Optional CloseCon As Boolean = True, Optional ThrowErr As Boolean = False) As DataTable
        Dim dt As New DataTable
        ' On an error the partly filled table is dropped and Nothing is returned. A query with no
        ' rows still gives an empty table.
        If runOnDB(SQL, Nothing, ShowErrMsg, DBCon, CloseCon, ThrowErr, dt) = -1 Then Return Nothing
        Return dt
    End Function

    ''' <summary>
    ''' The number of rows the statement changed, -1 on an error. A given connection stays open.
    ''' </summary>
    Public Function ExecOnDB(SQL As String, Optional ShowErrMsg As Boolean = True, Optional ThrowErr As Boolean = False, Optional DBCon As OdbcConnection = Nothing) As Integer
        Return runOnDB(SQL, Nothing, ShowErrMsg, DBCon, False, ThrowErr, Nothing)
    End Function

    ''' <summary>
    ''' Each call opens and closes its own connection, so no two calls share a transaction. Errors
    ''' are only logged and give Nothing, with no message box and no rethrow.
    ''' </summary>
    Friend Function dbQuery(SQL As String, ParamArray Prms() As Object) As DataTable
        Dim dt As New DataTable
        If runOnDB(SQL, Prms, False, Nothing, True, False, dt) = -1 Then Return Nothing
        Return dt
    End Function

    ''' <summary>
    ''' Returns the affected row count, or -1 after a logged error. GetParcelNrs and
    ''' DeleteAndFreeParcelNr test for 1 or for -1 on this value.
    ''' </summary>
    Friend Function dbExec(SQL As String, ParamArray Prms() As Object) As Integer
        Return runOnDB(SQL, Prms, False, Nothing, True, False, Nothing)
    End Function

    Private Function _GetNextID(TableName As String, FieldName As String) As Long
        ' COALESCE makes an empty table start at 1. The table and field names are placed in the
        ' text as they are given.
        Dim dt As DataTable = dbQuery("SELECT COALESCE(MAX(" & FieldName & "), 0) + 1 FROM " & TableName)
        If IsNothing(dt) Then Return -1
        Return CLng(dt.Rows(0)(0))
    End Function

    ''' <summary>
    ''' A text value for SQL text: cut to MaxLen (when above 0), quotes doubled, in quotes; an empty
    ''' value gives null. Example: O'Neil gives 'O''Neil'.
    ''' </summary>
    Public Function PrepareCharField(Value As Object, Optional MaxLen As Integer = 0) As String
        If IsNothing(Value) OrElse IsDBNull(Value) OrElse Value.ToString = "" Then Return "null"
        Dim s As String = Value.ToString
        ' The text is cut before the quotes are doubled, so MaxLen limits the stored value and not
        ' the SQL text. "O'Neill" with MaxLen 5 becomes 'O''Nei'.
        If MaxLen > 0 AndAlso s.Length > MaxLen Then s = s.Substring(0, MaxLen)
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' A number for SQL text with a '.' separator, whichever of ',' and '.' it came with; 0 when
    ''' it is not a number. Example: "2,5" gives 2.5.
    ''' </summary>
    Public Function MyCDbl_ForSql(Value As Object) As String
        Dim d As Double
        ' Commas become dots before parsing, so a value with both separators, such as "1.234,5",
        ' does not parse and gives 0.
        If Not Double.TryParse(Convert.ToString(Value).Replace(",", "."), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then d = 0
        Return d.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Turns Nothing and DBNull into IfNull and anything else into its text.
    ''' </summary>
    Public Function NZ(Value As Object, Optional IfNull As String = "") As String
        If IsNothing(Value) OrElse IsDBNull(Value) Then Return IfNull
        Return Value.ToString
    End Function

    ''' <summary>
    ''' Parcel numbers are stored as 11 digits, zero-padded. Text that is not a number is returned as
    ''' it is.
    ''' </summary>
    Public Function ParcelNrFormat(ParcelNr As String) As String
        Dim nr As Long
        ' Surrounding spaces are ignored only for numeric input. "12345" becomes "00000012345",
        ' while a number longer than 11 digits is kept whole.
        If Not Long.TryParse(Trim(ParcelNr), nr) Then Return ParcelNr
        Return ParcelNrFormat(nr)
    End Function

    Public Function ParcelNrFormat(ParcelNr As Long) As String
        Return ParcelNr.ToString("00000000000")
    End Function
#End Region

#Region "Client numbers and parcel numbers"
    ''' <summary>
    ''' Client numbers have nine digits (shorter ones are zero-padded in front); the first two name
    ''' the client's country.
    ''' </summary>
    Private ReadOnly ctrCNrs As String() = {"HU36", "CZ20", "SK21", "RO40", "PL48", "SI86", "HR85", "RS81"}

    Public Function CnrToCtrCode(ClientNr As String) As String
        ' Short numbers get zeros in front, so "21000" reads as prefix "00" and gives "".
        ' "201234567" gives "CZ". An unknown prefix gives "".
        Dim pre As String = Trim(ClientNr).PadLeft(9, "0"c).Substring(0, 2)
        Return If(ctrCNrs.FirstOrDefault(Function(c) c.Substring(2) = pre)?.Substring(0, 2), "")
    End Function

    Public Function CtrCodeToCNr(CtrCode As String) As String
        ' The code is upper-cased first, so "sk" gives "21" and an unknown code gives "".
        Return If(ctrCNrs.FirstOrDefault(Function(c) c.Substring(0, 2) = UCase(CtrCode))?.Substring(2), "")
    End Function

    ''' <summary>
    ''' Takes Count free numbers from the client's ranges in pnrange: export ranges when the
    ''' countries differ, P&amp;S/P&amp;R (pds) ranges for echo packs. Each number gets its
    ''' CreateCtrlNum check digit and is reserved by a parcels row (clientnr; iclientnr for COD to
    ''' the country of the range's partner number), and a range only moves on when no other program
    ''' moved it first. Nothing, with no number kept, when the ranges run out.
    ''' </summary>
    Public Function GetParcelNrs(ClientNr As String, FromCtr As String, ToCtr As String, Cod As Double, Count As Integer, Echo As Boolean) As String()
        Dim result As New List(Of String)
        Dim cnr As String = Trim(ClientNr)
        ' Each attempt reads the ranges afresh. A range that another program advanced in the
        ' meantime is skipped in this round and used again with its new nextnr in the next, up to
        ' five attempts.
        For attempt As Integer = 1 To 5
            ' Both the trimmed and the 9-digit zero-padded client number match. Export ranges are
            ' chosen when the countries differ, ignoring case, and pds ranges when Echo is set.
            Dim ranges As DataTable = dbQuery("SELECT id, nextnr, tonr, iclientnr FROM pnrange WHERE (clientnr=? OR clientnr=?) AND export=? AND pds=? AND nextnr<=tonr ORDER BY fromnr",
                                              cnr, cnr.PadLeft(9, "0"c), If(UCase(FromCtr) <> UCase(ToCtr), 1, 0), If(Echo, 1, 0))
            If IsNothing(ranges) OrElse ranges.Rows.Count = 0 Then Exit For
            For Each r As DataRow In ranges.Rows
                Dim nextNr As Long = CLng(r("nextnr"))
                ' Takes what is still missing, limited by what the range has left. With nextnr
                ' 100, tonr 102 and Count 5, take is 3.
                Dim take As Long = Math.Min(Count - result.Count, CLng(r("tonr")) - nextNr + 1)
                ' The WHERE nextnr=? condition only matches while nobody else has moved the range.
                ' A result other than 1 means the numbers were not won and this range is passed
                ' over.
                If take > 0 AndAlso dbExec("UPDATE pnrange SET nextnr=? WHERE id=? AND nextnr=?", nextNr + take, r("id"), nextNr) = 1 Then
                    ' A partner number is stored only for COD parcels whose destination is the
                    ' partner number's country. The comparison is case-insensitive because
                    ' CnrToCtrCode returns upper case.
                    Dim iCnr As Object = If(Cod > 0 AndAlso CnrToCtrCode(NZ(r("iclientnr"))) = UCase(ToCtr), r("iclientnr"), Nothing)
                    For nr As Long = nextNr To nextNr + take - 1
                        ' The check digit is appended before padding, so range number 100 becomes
                        ' "1006" and then "00000001006".
                        Dim pnr As String = ParcelNrFormat(CStr(nr) & CreateCtrlNum(CStr(nr)))
                        ' Inserting the row reserves the number. A failed insert leaves that
                        ' number out of the result even though the range has already moved past
                        ' it.
                        If dbExec("INSERT INTO parcels (parcelnr, clientnr, iclientnr, imported) VALUES (?, ?, ?, ?)", pnr, cnr, iCnr, Now.ToString(Date_Format)) = 1 Then result.Add(pnr)
                    Next
                End If
            Next
            ' Success is checked only after a whole pass over the ranges. Once the result is full,
            ' later ranges in the pass get a take of 0.
            If result.Count >= Count Then Return result.ToArray
        Next
        ' When the ranges run out before Count is reached, the numbers reserved so far are deleted
        ' and handed back, so a partial result never stays reserved.
        If result.Count > 0 Then DeleteAndFreeParcelNr(Nothing, String.Join(" ", result), "GetParcelNrs: not enough free numbers")
        Return Nothing
    End Function

    ''' <summary>
    ''' Deletes the parcels (every parcel of the shipment FirstPNr, and the space-separated
    ''' ParcelNrs) with their services and SMS rows, and gives the numbers at the end of what a
    ''' range handed out back to it. Parcels whose data was sent are only marked deleted. The
    ''' numbers and the Reason go to errors.log.
    ''' </summary>
    Public Function DeleteAndFreeParcelNr(FirstPNr As String, ParcelNrs As String, Reason As String) As Boolean
        ' Empty pieces from repeated spaces are dropped. The shipment's own parcels are added when
        ' FirstPNr is given, and a database error on that lookup returns False before anything is
        ' deleted.
        Dim nrs As New List(Of String)(Split(Trim(ParcelNrs), " ").Where(Function(n) n <> ""))
        If Not String.IsNullOrEmpty(FirstPNr) Then
            Dim dt As DataTable = dbQuery("SELECT parcelnr FROM parcels WHERE firstpnr=?", ParcelNrFormat(FirstPNr))
            If IsNothing(dt) Then Return False
            nrs.AddRange(dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        End If
        WriteLog("DeleteAndFreeParcelNr (" & Reason & "): " & String.Join(" ", nrs))
        Dim ok As Boolean = True
        ' The numbers are padded to equal length, so sorting them as text sorts them numerically.
        ' Going from the highest down lets a whole block roll back. With 1020, 1013 and 1006
        ' handed out and nextnr at 103, nextnr drops to 102, then 101, then 100. In ascending
        ' order only the last number would have matched.
        For Each pnr As String In nrs.Select(Function(n) ParcelNrFormat(n)).Distinct.OrderByDescending(Function(n) n)
            ' A parcel whose data was sent is only marked. A result of 0 means it was not sent and
            ' may be deleted, while -1 counts as a failure and the parcel is skipped.
            Dim sent As Integer = dbExec("UPDATE parcels SET deleted=? WHERE parcelnr=? AND datasent<>''", Now.ToString(Date_Format), pnr)
            If sent <> 0 Then
                ok = ok AndAlso sent > 0
                Continue For
            End If
            ok = ok AndAlso dbExec("DELETE FROM services WHERE parcelnr=?", pnr) > -1 AndAlso dbExec("DELETE FROM smsdata WHERE parcelnr=?", pnr) > -1 AndAlso dbExec("DELETE FROM parcels WHERE parcelnr=?", pnr) > -1
            ' Integer division by 10 removes the check digit to recover the range number.
            Dim nr As Long = CLng(pnr) \ 10
            ' The range goes back only when this number was the last one it handed out, that is
            ' when nextnr is nr+1. Any other number stays used.
            dbExec("UPDATE pnrange SET nextnr=? WHERE fromnr<=? AND tonr>=? AND nextnr=?", nr, nr, nr, nr + 1)
        Next
        Return ok
    End Function

    ''' <summary>
    ''' The client numbers of pnrange, and their countries (with those of the partner numbers for
    ''' GetAllPNangeCtrCodes).
    ''' </summary>
    Public Function GetClientNrs() As String()
        Dim dt As DataTable = dbQuery("SELECT DISTINCT clientnr FROM pnrange")
        ' On a database error this gives an empty array, while GetAllPNangeCtrCodes gives Nothing.
        If IsNothing(dt) Then Return New String() {}
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray
    End Function

    Public Function GetClientCountries() As String()
        ' Unknown prefixes show up here as "", because only GetAllPNangeCtrCodes filters them out.
        Return GetClientNrs().Select(Function(c) CnrToCtrCode(c)).Distinct.ToArray
    End Function

    Public Function GetAllPNangeCtrCodes() As String()
        ' UNION already drops repeated client numbers. Distinct then merges numbers that share a
        ' country.
        Dim dt As DataTable = dbQuery("SELECT clientnr FROM pnrange UNION SELECT iclientnr FROM pnrange WHERE iclientnr<>''")
        If IsNothing(dt) Then Return Nothing
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) CnrToCtrCode(CStr(r(0)))).Where(Function(c) c <> "").Distinct.ToArray
    End Function

    ''' <summary>
    ''' The CID of the address book's default sender, "" when there is none.
    ''' </summary>
    Public Function GetDefSender() As String
        ' If several rows qualify, the first one the database returns is taken.
        Dim dt As DataTable = dbQuery("SELECT cid FROM clients WHERE issender=1 AND defsender=1")
        If IsNothing(dt) OrElse dt.Rows.Count = 0 Then Return ""
        Return CStr(dt.Rows(0)(0))
    End Function

    Public Function GetZone_ByClientNr(ClientNr As String, Country As String) As ZoneType
        ' Only the first two characters of Country are used, upper-cased.
        Return ServicesUtil.GetZone(CnrToCtrCode(ClientNr), UCase(Mid(Country, 1, 2)))
    End Function

    ''' <summary>
    ''' Copies each parcel into a new parcels row with a new number of its client, and its
    ''' services; copies of one shipment form one shipment again. For a shop return the sender and
    ''' the consignee swap places and the columns of EXCLUDED_FROM_DUPL_SRS stay empty.
    ''' </summary>
    Public Function duplicateParcel(ParcelNrs As List(Of String), forShopReturn As Boolean, ByRef newParcelNrs As List(Of String)) As Boolean
        ' Cleared first, so the caller only sees numbers made by this call. A failure stops at the
        ' parcel concerned and returns False.
        newParcelNrs = New List(Of String)
        Dim firsts As New Dictionary(Of String, String)
        For Each pnr As String In ParcelNrs
            Dim dt As DataTable = dbQuery("SELECT * FROM parcels WHERE parcelnr=?", ParcelNrFormat(pnr))
            ' A parcel with service 2 (PSS) or 3 (PRS) counts as an echo pack, so its copy gets a
            ' number from the pds ranges.
            Dim svc As DataTable = dbQuery("SELECT serviceid FROM services WHERE parcelnr=? AND serviceid IN (2, 3)", ParcelNrFormat(pnr))
            If IsNothing(dt) OrElse dt.Rows.Count = 0 OrElse IsNothing(svc) Then Return False
            Dim r As DataRow = dt.Rows(0)
            Dim fromCtr As String = Mid(NZ(r("from_country")), 1, 2), toCtr As String = Mid(NZ(r("to_country")), 1, 2)
            ' A shop return draws from a range for the reverse direction, with no COD and no echo.
            ' A plain copy keeps the parcel's direction and its COD amount.
            Dim nrs As String() = If(forShopReturn, GetParcelNrs(NZ(r("clientnr")), toCtr, fromCtr, 0, 1, False),
                                     GetParcelNrs(NZ(r("clientnr")), fromCtr, toCtr, Val(NZ(r("cod"))), 1, svc.Rows.Count > 0))
            If IsNothing(nrs) Then Return False
            ' A parcel without firstpnr is its own shipment and is keyed by its new number. The
            ' dictionary maps each original shipment to the first new number made for it, so its
            ' copies share that number as their firstpnr.
            Dim first As String = NZ(r("firstpnr"), nrs(0))
            If Not firsts.ContainsKey(first) Then firsts(first) = nrs(0)
            ' GetParcelNrs has already inserted the new row. Here its columns are overwritten with
            ' the source's values, except the excluded ones, through their destination names.
            Dim cols As List(Of String) = dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName.ToLower).
                Where(Function(c) Not EXCLUDED_FROM_DUPL.Contains("|" & c & "|") AndAlso Not (forShopReturn AndAlso EXCLUDED_FROM_DUPL_SRS.Contains("|" & c & "|"))).ToList
            Dim prms As New List(Of Object)(cols.Select(Function(c) r(c)))
            prms.AddRange({firsts(first), nrs(0)})
            ' Parameter order is the copied values, then the shared firstpnr, then the new number.
            ' A result other than 1 means the new row was not updated.
            If dbExec("UPDATE parcels SET " & String.Join(", ", cols.Select(Function(c) getDestColname(c, forShopReturn) & "=?")) & ", firstpnr=? WHERE parcelnr=?", prms.ToArray) <> 1 Then Return False
            ' Services are copied for plain duplicates only, read from the source parcel and
            ' inserted under the new number.
            If Not forShopReturn AndAlso dbExec("INSERT INTO services (parcelnr, serviceid, info) SELECT ?, serviceid, info FROM services WHERE parcelnr=?", nrs(0), r("parcelnr")) = -1 Then Return False
            newParcelNrs.Add(nrs(0))
        Next
        Return True
    End Function

    ''' <summary>
    ''' Formatting with "from_" or "to_" gives nine placeholders. addrValues has to return its
    ''' values in exactly this order.
    ''' </summary>
    Friend Const ADDR_COLS = "{0}name=?, {0}address=?, {0}housenumber=?, {0}housenumberinfo=?, {0}zip=?, {0}city=?, {0}country=?, {0}contact=?, {0}phone=?"

    Friend Function addrValues(a As ClientData) As Object()
        ' A house number that is not numeric is stored as null.
        Return {a.Name, a.Address, If(IsNumeric(a.HouseNumber), CObj(a.HouseNumber), DBNull.Value), a.HouseNumberInfo, a.Zip, a.City, a.Country, a.Contact, a.Phone}
    End Function

    ''' <summary>
    ''' Stores a shop-return parcel for each parcel of pData: a new number of its client, the
    ''' consignee as sender and the sender as consignee, the content and the weight.
    ''' </summary>
    Public Function duplicateParcelDataForShopReturn(pData As List(Of ParcelData), ByRef newParcelNrs As List(Of String)) As Boolean
        newParcelNrs = New List(Of String)
        For Each p As ParcelData In pData
            ' The new number comes from a range for the reverse direction, from the consignee's
            ' country to the sender's, with no COD and no echo.
            Dim nrs As String() = GetParcelNrs(p.ClientNr, Mid(p.to_addr.Country, 1, 2), Mid(p.from_addr.Country, 1, 2), 0, 1, False)
            If IsNothing(nrs) Then Return False
            Dim prms As New List(Of Object) From {nrs(0)}
            ' The consignee's values fill the from_ placeholders and the sender's fill the to_
            ' ones, which is what swaps the two parties. With the firstpnr, info, weight and the
            ' number, that makes 22 parameters in all.
            prms.AddRange(addrValues(p.to_addr))
            prms.AddRange(addrValues(p.from_addr))
            prms.AddRange({p.Content, MyCDbl_ForSql(p.Weight), nrs(0)})
            ' nr=1 and pcount=1 make each return a one-parcel shipment whose firstpnr is its own
            ' number.
            If dbExec("UPDATE parcels SET firstpnr=?, nr=1, pcount=1, " & String.Format(ADDR_COLS, "from_") & ", " & String.Format(ADDR_COLS, "to_") & ", info=?, weight=? WHERE parcelnr=?", prms.ToArray) <> 1 Then Return False
            newParcelNrs.Add(nrs(0))
        Next
        Return True
    End Function

    ''' <summary>
    ''' The deletion password (settings row 'delpwd'): "" when none is set, Nothing when the database fails.
    ''' </summary>
    Friend Function DeletionPwd() As String
        Dim dt As DataTable = dbQuery("SELECT value FROM settings WHERE name='delpwd'")
        If IsNothing(dt) Then Return Nothing
        Return If(dt.Rows.Count = 0, "", NZ(dt.Rows(0)(0)))
    End Function

    ''' <summary>
    ''' Deletes every parcel-number range (maintenance). Where a deletion password is set (settings
    ''' row 'delpwd'), pwd must match it.
    ''' </summary>
    Public Function deleteParcelNumberRanges(pwd As String) As Boolean
        Dim stored As String = DeletionPwd()
        ' A database error gives False without a message. An empty stored password lets any pwd
        ' through.
        If IsNothing(stored) Then Return False
        If stored <> "" AndAlso stored <> pwd Then
            MessageBox.Show(GetMsg("WrongPassword"), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        WriteLog("deleteParcelNumberRanges")
        ' Reset is called on DB.ParcelNumberRanges.This before the rows are deleted.
        DB.ParcelNumberRanges.This.Reset()
        Return dbExec("DELETE FROM pnrange") > -1
    End Function

    ''' <summary>
    ''' True while printed parcels wait to be sent.
    ''' </summary>
    Public Function DataSendingNeeded() As Boolean
        ' Empty text and null both count as not sent and not deleted. A database error gives
        ' False.
        Dim dt As DataTable = dbQuery("SELECT COUNT(*) FROM parcels WHERE printed<>'' AND (datasent='' OR datasent IS NULL) AND (deleted='' OR deleted IS NULL)")
        Return Not IsNothing(dt) AndAlso CLng(dt.Rows(0)(0)) > 0
    End Function
#End Region

#Region "Language, files, links"
    Private _selLang As String

    ''' <summary>
    ''' The user's language code (EN, HU, ...), kept in config.xml Settings/@Language.
    ''' </summary>
    Public Property SelLang As String
        Get
            ' Read from config.xml once and then kept. Without a stored value the language is
            ' "EN".
            If IsNothing(_selLang) Then _selLang = GetXmlAttr("Settings", "Language", "", "EN")
            Return _selLang
        End Get
        Set(value As String)
            _selLang = value
            ' The setter updates both the cached value and config.xml, so the choice is kept for
            ' the next start.
            SetXmlAttr("Settings", "Language", value, "")
        End Set
    End Property

    ''' <summary>
    ''' The message text in the selected language, else in English, else the id itself.
    ''' </summary>
    Public Function GetMsg(MsgID As String) As String
        ' The language code is lower-cased before the lookup, so "HU" and "hu" find the same
        ' texts.
        Dim msg As String = Lang.This.GetMsg(LCase(SelLang), MsgID)
        If msg = "" Then msg = Lang.This.GetMsg("en", MsgID)
        Return If(msg = "", MsgID, msg)
    End Function

    ''' <summary>
    ''' Writes Row (and a line break with NewLine) to the file, appended or replacing it, in
    ''' FileEncoding or the system's default encoding. False when the file cannot be written.
    ''' </summary>
    Public Function AddRowToFile(FName As String, Row As String, Optional FileEncoding As System.Text.Encoding = Nothing, Optional Append As Boolean = True, Optional NewLine As Boolean = True) As Boolean
        Try
            Using sw As New IO.StreamWriter(FName, Append, If(FileEncoding, System.Text.Encoding.Default))
                sw.Write(Row & If(NewLine, vbCrLf, ""))
            End Using
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Set by the tours update when the street-level (GEO) routing data is in use.
    ''' </summary>
    Public GEORouting_Enabled As Boolean

    ''' <summary>
    ''' A link to the tracking page as a format string whose {0} takes the parcel number. The page
    ''' is config.xml TrackAndTrace/@Url with {0} the parcel number, {1} the country of the client
    ''' number (else the sender's) and {2} the consignee's country.
    ''' </summary>
    Public Function GetTTLink(FromCtr As String, ToCtr As String, ClientNr As String) As String
        Dim ctr As String = CnrToCtrCode(ClientNr)
        ' Passing "{0}" as the first argument keeps a placeholder for the parcel number. A Url of
        ' track?p={0}&f={1}&t={2} with a Hungarian client number and ToCtr SK becomes
        ' track?p={0}&f=HU&t=SK inside the anchor.
        Return "<a href=""" & String.Format(GetXmlAttr("TrackAndTrace", "Url"), "{0}", If(ctr = "", FromCtr, ctr), ToCtr) & """>{0}</a>"
    End Function

    Public Function GetHtmlBodyFromText(Text As String) As String
        ' CRLF is turned into LF first, so each line break becomes exactly one <br>.
        Return "<html><body>" & Replace(Replace(Text, vbCrLf, vbLf), vbLf, "<br>") & "</body></html>"
    End Function

    ''' <summary>
    ''' The system's proxy for url with the user's credentials; Nothing when url bypasses it.
    ''' </summary>
    Public Function getProxySettings(url As String) As Net.IWebProxy
        Dim proxy As Net.IWebProxy = Net.WebRequest.GetSystemWebProxy()
        ' url must be absolute, because the Uri constructor throws otherwise.
        If proxy.IsBypassed(New Uri(url)) Then Return Nothing
        proxy.Credentials = Net.CredentialCache.DefaultCredentials
        Return proxy
    End Function

    ''' <summary>
    ''' Opens the page LinkFormat names for the client's region: {0} is the default country, {1}
    ''' Param.
    ''' </summary>
    Public Sub LinkToClientRegion(LinkFormat As String, Param As String)
        OpenWithSystem(String.Format(LinkFormat, Countries.This.DefaultCountry.CtrCode, Param))
    End Sub

    ''' <summary>
    ''' Hands a document or web address to the system's opener; Mono on Linux does not do it by itself.
    ''' </summary>
    Public Sub OpenWithSystem(target As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & target & """") Else Process.Start(target)
    End Sub
#End Region

    ''' <summary>
    ''' Paints a help button as a round "?" in the look HelpStat asks for: 0 pressed, 1 normal, 2 hovered.
    ''' </summary>
    Public Sub DrawButton(pct As PictureBox, g As Graphics)
        Dim back As Color = Color.FromArgb(6, 26, 177)
        ' Any HelpStat other than 0 or 2 keeps the normal colour.
        If HelpStat = 0 Then back = Color.FromArgb(19, 0, 107)
        If HelpStat = 2 Then back = Color.FromArgb(88, 53, 255)
        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        ' The circle is inset by one pixel and made three pixels smaller, so the white outline
        ' stays inside the picture box. The "?" glyph is sized at 45% of that height.
        Dim r As New Rectangle(1, 1, pct.ClientSize.Width - 3, pct.ClientSize.Height - 3)
        Using b As New SolidBrush(back), f As New Font(FontFamily.GenericSansSerif, r.Height * 0.45F, FontStyle.Bold, GraphicsUnit.Pixel)
            g.FillEllipse(b, r)
            g.DrawEllipse(Pens.White, r)
            TextRenderer.DrawText(g, "?", f, r, Color.White, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Using
    End Sub

    ''' <summary>
    ''' Opens Help.htm of the program folder at the given anchor ("#name", or "" for the top) with the system's opener.
    ''' </summary>
    Public Sub ShowHelp(anchor As String)
        ' The file path is turned into a file URI and the anchor is appended to it. A failure to
        ' open it is only logged.
        Dim url As String = New Uri(IO.Path.Combine(Application.StartupPath, "Help.htm")).AbsoluteUri & anchor
        Try
            OpenWithSystem(url)
        Catch ex As Exception
            WriteLog("ShowHelp - " & ex.Message)
        End Try
    End Sub

End Module
