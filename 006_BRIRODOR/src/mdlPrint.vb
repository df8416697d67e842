' Draws parcel labels and a test label on a printer from XML layout files. Layout positions in
' millimetres are turned into printer units by IpM and shifted by the CustX/CustY offsets and the
' current margin. printLabels_safe gathers parcels from the caller or the database, opens the
' layout named in PrinterSettings/Type, and prints them through a page handler that calls
' drawLabel for each parcel. drawLabel draws the layout's squares, lines, pictures and static
' texts, then the parcel's fields through DrawOnPrinter, then the barcode. The job's state lives
' in module fields: CustX, CustY and margin feed every coordinate helper, PrnLang is set per label
' before any text is chosen, and forPrnData, OnePrnDataIndex and printedIndexes record which
' parcels were drawn so they can be stamped as printed afterwards.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml

Partial Module mdlPrint
   ''' <summary>
   ''' Converts millimetres to the printer Graphics unit of hundredths of an inch (100 / 25.4), so
   ''' 80 mm becomes about 315 units.
   ''' </summary>
   Public Const IpM As Single = 3.937 ' inches per milimetr
   ''' <summary>
   ''' Full path of the print log file named by ScanAndPrint/LogType under the program folder, or
   ''' Nothing when that attribute is empty; Nothing switches the log off in printLabels_safe.
   ''' </summary>
   Private reportFile As String = IIf(GetXmlAttr("ScanAndPrint", "LogType") = "", Nothing, Path.Combine(Application.StartupPath, GetXmlAttr("ScanAndPrint", "LogType")))
   ''' <summary>
   ''' Optional base folder for logs; when it is set, printLabels_safe writes the log into a dated
   ''' subfolder created there and keeps reportFile's file name.
   ''' </summary>
   Private reportLogsFolder As String = GetXmlAttr("ScanAndPrint", "LogPath")
   Friend PrintData As DataTable
   Friend ri As Integer
   ''' <summary>
   ''' Set per job when the layout is one of the sheet layouts; it lets one page hold up to four
   ''' labels.
   ''' </summary>
   Private A4Printing As Boolean = False
   ''' <summary>
   ''' 1-based slot on the first sheet where printing starts, so a partly used sheet can be filled;
   ''' the page handler sets it back to 1 after the first page.
   ''' </summary>
   Friend A4InitPos As Integer = 1
   ''' <summary>
   ''' Offset in millimetres of the current label slot on a sheet, added to every coordinate by the
   ''' position helpers; it is set per label and cleared to zero after a job and for the test page.
   ''' </summary>
   Private margin As New PointF(0, 0)
   ''' <summary>
   ''' Indexes into forPrnData of the labels drawn in the current job, filled by the page handler
   ''' and read afterwards to stamp those parcels as printed.
   ''' </summary>
   Private printedIndexes As List(Of Integer)
   Private shipmentsWithCOD As List(Of Dictionary(Of String, Boolean))

   ''' <summary>
   ''' Printer calibration offsets in millimetres from CustPrinter X and Y, added to every drawn
   ''' position.
   ''' </summary>
   Friend CustX, CustY As Integer
   Friend OnePrnData As mdlDataStructures.ParcelData
   ''' <summary>
   ''' Index of OnePrnData in forPrnData; it starts at -1 so the page handler's first increment
   ''' reaches 0.
   ''' </summary>
   Friend OnePrnDataIndex As Integer = -1
   Friend forPrnData() As mdlDataStructures.ParcelData
   Dim PageNum As Integer = 1
   ''' <summary>
   ''' Language code chosen by setPrnLang for the current label; it selects the Text_&lt;code&gt;
   ''' attributes and the language of country names.
   ''' </summary>
   Friend PrnLang As String
   ''' <summary>
   ''' Cache flag for useCrefAsDocName, so the setting is read only once per run.
   ''' </summary>
   Private _useCrefAsDocName_Set As Boolean = False
   Private _useCrefAsDocName As Boolean = False
   Friend PrintDoc As XmlDocument
   Friend FromDate As Date
   Friend ToDate As Date
   Friend SpecText As String
   Friend pWithTime As Boolean
   Friend dateType As String
   Friend senderID As String

   Private Sub TestDoc_PrintPage(sender As Object, e As PrintPageEventArgs)
      DrawTestPage(e.Graphics)
      e.HasMorePages = False
   End Sub

   ''' <summary>
   ''' The test label: the 80 x 64 mm frame of the layouts, a title and a barcode, placed by CustX
   ''' and CustY. It keeps the caller's transform, so the preview can scale and rotate it.
   ''' </summary>
   Public Sub DrawTestPage(g As Graphics)
      ' Clears any slot offset left by a sheet job, so the test label sits at CustX/CustY alone.
      margin = New PointF(0, 0)
      MyDrawPolygon(g, GetPointFromXY(0, 0), GetPointFromXY(80, 0), GetPointFromXY(80, 64), GetPointFromXY(0, 64))
      EasyDrawString("BRIRODOR Connect", New Font("Arial", 12, FontStyle.Bold), g, 4, 4, 0)
      EasyDrawString("Test page", New Font("Arial", 10), g, 4, 12, 0)
      ' The barcode is 72 x 16 mm and starts 4 mm from the left and 40 mm down, so it ends 4 mm
      ' before the right edge of the 80 mm frame.
      Dim p As PointF = GetPointFFromXY(4, 40)
      Draw2of5Barcode(g, p.X, p.Y, 72 * IpM, 16 * IpM, "12345678901")
   End Sub

   ''' <summary>
   ''' Prints the test label on the label printer at the saved CustPrinter offsets. ShowDlg lets the
   ''' user pick the printer first, and the pick is saved.
   ''' </summary>
   Public Sub PrintTestPage(ShowDlg As Boolean)
      Dim doc As New PrintDocument With {.DocumentName = "BRIRODOR Connect - test page"}
      ' SetPrinterName may show its own dialog when the saved label printer is unusable;
      ' cancelling that dialog stops the test print.
      If Not SetPrinterName(doc.PrinterSettings, "LabelPrinter") Then Exit Sub
      If ShowDlg Then
         ' The dialog edits the document's own PrinterSettings object, so the printer picked here
         ' is the one Print uses below.
         Using dlg As New PrintDialog With {.PrinterSettings = doc.PrinterSettings, .AllowPrintToFile = False}
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
         End Using
         ' Saved only after OK; Cancel has already left the sub with the saved printer unchanged.
         SetXmlAttr("PrinterSettings", "LabelPrinter", doc.PrinterSettings.PrinterName, "")
      End If
      ' Val gives 0 for an empty or non-numeric attribute, so missing offsets mean no shift.
      CustX = Val(GetXmlAttr("CustPrinter", "X", "", ""))
      CustY = Val(GetXmlAttr("CustPrinter", "Y", "", ""))
      AddHandler doc.PrintPage, AddressOf TestDoc_PrintPage
      doc.Print()
   End Sub

   ''' <summary>
   ''' Moves the origin to the text's point (offsets and margin included, in millimetres scaled by
   ''' IpM), rotates by R degrees and draws at the new origin. It then undoes both steps in reverse
   ''' order, so the caller's transform is as it was before.
   ''' </summary>
   Private Sub EasyDrawString(MyString As String, MyFont As Font, MyGraphics As Graphics, X As Integer, Y As Integer, R As Integer)
      With MyGraphics
         .TranslateTransform((CustX + X + margin.X) * IpM, (CustY + Y + margin.Y) * IpM)
         .RotateTransform(R)
         .DrawString(MyString, MyFont, Brushes.Black, 0, 0)
         .RotateTransform(0 - R)
         .TranslateTransform(-(CustX + X + margin.X) * IpM, -(CustY + Y + margin.Y) * IpM)
      End With
   End Sub

   Private Sub MyDrawPolygon(MyGraphics As Graphics, ByVal ParamArray MyPoints() As Point)
      MyGraphics.DrawPolygon(Pens.Black, MyPoints)
   End Sub

   ''' <summary>
   ''' Maps a layout point in millimetres to printer units. Point rounds each coordinate, while
   ''' GetPointFFromXY keeps the fractions; with CustX 2, x 80 and margin 0, (82) * 3.937 = 322.8,
   ''' which is stored as 323.
   ''' </summary>
   Public Function GetPointFromXY(x As Integer, y As Integer) As Point
      Return New Point((CustX + x + margin.X) * IpM, (CustY + y + margin.Y) * IpM)
   End Function
   Public Function GetPointFFromXY(x As Integer, y As Integer) As PointF
      Return New PointF((CustX + x + margin.X) * IpM, (CustY + y + margin.Y) * IpM)
   End Function

   ''' <summary>
   ''' Loads the layout file and passes it to the XmlDocument overload, which returns True when any
   ''' field of the layout is flagged UpdateReq in the reports config.
   ''' </summary>
   Public Function UpdateReq(ByVal ReportDoc As String) As Boolean
      Dim PrintXmlDoc As XmlDocument = OpenXmlFile(ReportDoc, True)
      If UpdateReq(PrintXmlDoc) Then
         PrintXmlDoc = Nothing
         Return True
      End If
      PrintXmlDoc = Nothing
      Return False
   End Function

   ''' <summary>
   ''' Checks each child of Fields in the layout against Reports\R_Config.xml, where the UpdateReq
   ''' attribute of the Fields node with the same name decides. The first non-zero value returns
   ''' True; a missing config or an empty field list returns the function's default, False.
   ''' </summary>
   Public Function UpdateReq(ByVal ReportDoc As XmlDocument) As Boolean
      Dim ConfigXmlDoc As XmlDocument = OpenXmlFile(Application.StartupPath & "\Reports\R_Config.xml", True)
      If IsNothing(ConfigXmlDoc) Then Exit Function
      Dim AllNodes As XmlNodeList = GetXmlNodeList("Fields/*", ReportDoc)
      If IsNothing(AllNodes) Then Exit Function
      For Each CRow As XmlNode In AllNodes
         ' A value that Val reads as 0 counts as not required.
         If Val(GetXmlAttr("Fields/" & CRow.Attributes("Name").Value, "UpdateReq", ConfigXmlDoc)) Then
            ConfigXmlDoc = Nothing
            Return True
         End If
      Next CRow
      ConfigXmlDoc = Nothing
      Return False
   End Function

   ''' <summary>
   ''' Maps the dateType choice to a parcels column name; any other value gives Nothing.
   ''' </summary>
   Private Function getDateFieldName(dateType As String) As Object
      If dateType = "Printed" Then
         Return "printed"
      ElseIf dateType = "Pickup" Then
         Return "imported"
      End If
      Return Nothing
   End Function

   ''' <summary>
   ''' Draws each Line child not prefixed OPT_ as a straight line from (X1,Y1) to (X2,Y2). Both
   ''' endpoints go through GetPosition, so the offsets and the margin apply; the origin is moved to
   ''' the start point and back again, so the Graphics transform is unchanged afterwards.
   ''' </summary>
   Public Sub PrintXmlLine(ByVal PrintXmlDoc As XmlDocument, ByVal MyGraphics As Graphics)
      Dim MyNodes As XmlNodeList = GetXmlNodeList("Line/*", PrintXmlDoc)
      If IsNothing(MyNodes) Then Exit Sub
      For Each CNode As XmlNode In MyNodes
         ' Nodes whose names start with OPT_, in any case, are optional and are never drawn here.
         If UCase(Mid(CNode.Name, 1, 4)) <> "OPT_" Then
            Dim X1 As Long = Val(GetPosition(PrintXmlDoc, "Line/" & CNode.Name, "X1"))
            Dim Y1 As Long = Val(GetPosition(PrintXmlDoc, "Line/" & CNode.Name, "Y1"))
            Dim X2 As Long = Val(GetPosition(PrintXmlDoc, "Line/" & CNode.Name, "X2"))
            Dim Y2 As Long = Val(GetPosition(PrintXmlDoc, "Line/" & CNode.Name, "Y2"))
            With MyGraphics
               .TranslateTransform(X1, Y1)
               .DrawLine(Pens.Black, 0, 0, X2 - X1, Y2 - Y1)
               .TranslateTransform(-X1, -Y1)
            End With
         End If
      Next
      MyNodes = Nothing
   End Sub

   ''' <summary>
   ''' Turns a lower-case language code into the layout's attribute suffix: cs becomes CZ, sl
   ''' becomes SI and other codes are only upper-cased, so "sk" reads Text_SK. The text then goes
   ''' through DrawOnPrinter with the node's own font and box, and an empty text draws nothing.
   ''' </summary>
   Public Sub DrawOnPrinter_OPT(ByVal PrintXmlDoc As XmlDocument, ByVal MyGraphics As Graphics, ByVal propName As String, ByVal lng As String)
      Dim propNameLng = lng.Replace("cs", "cz").Replace("sl", "si").ToUpper()
      Dim DrawString = GetXmlAttr(propName, "Text_" + propNameLng, PrintXmlDoc)
      DrawOnPrinter(PrintXmlDoc, MyGraphics, DrawString, propName)
   End Sub

   ''' <summary>
   ''' Draws one value into the layout node PropName, with the font from FontName, FontSize,
   ''' FontBold and FontItalic, the box from X, Y, W and H, and the rotation from R. A long value is
   ''' first split over two rows when the box is tall enough, then squeezed horizontally to fit W.
   ''' printInvert or White=1 draws in white; Gray=n draws black at n percent opacity.
   ''' </summary>
   Public Sub DrawOnPrinter(ByVal PrintXmlDoc As XmlDocument, ByVal MyGraphics As Graphics, ByVal DrawString As String, ByVal PropName As String, Optional printInvert As Boolean = False)
      ' An empty value, or a node with no FontName, draws nothing; this is how a layout leaves a
      ' field out.
      If DrawString = "" Then Exit Sub
      If GetXmlAttr(PropName, "FontName", PrintXmlDoc) = "" Then Exit Sub
      Dim FontBold As Boolean = IIf(Val(GetXmlAttr(PropName, "FontBold", PrintXmlDoc)) = 0, False, True)
      Dim FontItalic As Boolean = IIf(Val(GetXmlAttr(PropName, "FontItalic", PrintXmlDoc)) = 0, False, True)
      ' New FontStyle() is 0, the same as Regular, and is kept when neither flag is set.
      Dim MyFontStyle As FontStyle = New FontStyle() 'FontStyle.Regular
      If FontItalic And FontBold Then
         MyFontStyle = FontStyle.Bold Or FontStyle.Italic
      ElseIf FontBold Then
         MyFontStyle = FontStyle.Bold
      ElseIf FontItalic Then
         MyFontStyle = FontStyle.Italic
      End If
      ' CInt fails on an empty or non-numeric FontSize, so every node that has a FontName also
      ' needs a size.
      Dim MyFont As New Font(GetXmlAttr(PropName, "FontName", PrintXmlDoc), CInt(GetXmlAttr(PropName, "FontSize", PrintXmlDoc)), MyFontStyle)
      Dim PrintX As Long = Val(GetPosition(PrintXmlDoc, PropName, "X"))
      Dim PrintY As Long = Val(GetPosition(PrintXmlDoc, PropName, "Y"))
      Dim PrintW As Long = Val(GetPosition(PrintXmlDoc, PropName, "W"))
      Dim PrintH As Long = Val(GetPosition(PrintXmlDoc, PropName, "H"))
      Dim PrintR As Integer = Val(GetPosition(PrintXmlDoc, PropName, "R"))
      Dim MyBrush As Brush
      If Val(GetXmlAttr(PropName, "Gray", PrintXmlDoc)) > 0 Then
         Dim MyGray As Integer = Val(GetXmlAttr(PropName, "Gray", PrintXmlDoc))
         ' Gray is a percentage turned into alpha: 50 gives 255 * 0.5 = 127.5, which becomes about
         ' 128, a half-transparent black.
         MyBrush = New SolidBrush(Color.FromArgb(255 * (MyGray / 100), Color.Black))
      Else
         MyBrush = IIf((printInvert OrElse GetXmlAttr(PropName, "White", PrintXmlDoc) = "1"), Brushes.White, Brushes.Black)
      End If

      ' Any line break added here is drawn as a second row inside the same box.
      DrawString = SplitTo2Rows(DrawString, MyGraphics, MyFont, PrintH, PrintW)

      Dim NewWidth As Single = 0
      ' Ratio of the box width to the text width; below 1 it is the horizontal scale that makes
      ' the text fit. With W 300 and a text 400 wide it is 0.75, so the text is laid out in a box
      ' 400 wide and scaled down to 300.
      NewWidth = PrintW / MyGraphics.MeasureString(DrawString, MyFont).Width
      With MyGraphics
         .TranslateTransform(PrintX, PrintY)
         .RotateTransform(PrintR)
         If NewWidth < 1 And NewWidth > 0 Then .ScaleTransform(NewWidth, 1)
         ' A "||" in the value marks a forced line break.
         .DrawString(Replace(DrawString, "||", vbCrLf), MyFont, MyBrush, New RectangleF(0, 0, IIf(NewWidth < 1 And NewWidth > 0, PrintW / NewWidth, PrintW), PrintH))
         ' ResetTransform clears the whole transform, not only this method's steps, so callers
         ' must not rely on a transform they set before this call.
         .ResetTransform()
      End With
   End Sub

   ''' <summary>
   ''' Turns a layout attribute in millimetres into printer units. Names starting with X or Y (X,
   ''' X1, Y2 and so on) first get CustX/CustY and the margin added, R is returned as degrees
   ''' unchanged, and any other name such as W or H is only scaled. With X=10, CustX=2 and
   ''' margin.X=148.5: 160.5 * 3.937 ≈ 631.9.
   ''' </summary>
   Private Function GetPosition(ByVal PrintXmlDoc As XmlDocument, ByVal FieldName As String, ByVal WhichPos As String) As Double
      If Mid(WhichPos, 1, 1) = "X" Then
         Return (Val(GetXmlAttr(FieldName, WhichPos, PrintXmlDoc)) + CustX + margin.X) * IpM
      ElseIf Mid(WhichPos, 1, 1) = "Y" Then
         Return (Val(GetXmlAttr(FieldName, WhichPos, PrintXmlDoc)) + CustY + margin.Y) * IpM
      ElseIf WhichPos = "R" Then
         Return Val(GetXmlAttr(FieldName, WhichPos, PrintXmlDoc))
      Else
         Return Val(GetXmlAttr(FieldName, WhichPos, PrintXmlDoc)) * IpM
      End If
   End Function

   ''' <summary>
   ''' Same mapping as the overload above, but read straight from a node's attribute; it is used for
   ''' Text nodes.
   ''' </summary>
   Private Function GetPosition(ByVal node As XmlNode, ByVal WhichPos As String) As Double
      Dim v As Double = Val(MyAttrVal(node.Attributes(WhichPos)))
      If Mid(WhichPos, 1, 1) = "X" Then
         Return (v + CustX + margin.X) * IpM
      ElseIf Mid(WhichPos, 1, 1) = "Y" Then
         Return (v + CustY + margin.Y) * IpM
      End If
      Return If(WhichPos = "R", v, v * IpM)
   End Function

   Private Sub printOptionalTexts(ByVal g As Graphics, ByVal xmlDoc As XmlDocument, ByVal onePrnData As mdlDataStructures.ParcelData)
      ' Takes the language codes from the IsoCode of each address.
      printOptionalTexts(g, xmlDoc, onePrnData.from_addr.IsoCode, onePrnData.to_addr.IsoCode)
   End Sub

   ''' <summary>
   ''' Text/OPT_From is printed in the sender country's language and Text/OPT_To in the
   ''' consignee's, each only where the layout has a text for that language.
   ''' </summary>
   Private Sub printOptionalTexts(ByVal g As Graphics, ByVal xmlDoc As XmlDocument, ByVal fromIso As String, ByVal toIso As String)
      DrawOnPrinter_OPT(xmlDoc, g, "Text/OPT_From", LCase(fromIso))
      DrawOnPrinter_OPT(xmlDoc, g, "Text/OPT_To", LCase(toIso))
   End Sub

   ''' <summary>
   ''' Slot offset in millimetres on a sheet. print_a.xml stacks labels 68 mm apart with 2 mm at the
   ''' top, so slot 2 starts 138 mm down. The landscape layouts split a 297 x 210 mm sheet into a 2
   ''' x 2 grid of 148.5 x 105 mm cells, filled left to right and then top to bottom. Any other
   ''' index there gives (0,0), because ScrX and ScrY start at zero.
   ''' </summary>
   Private Function getLabelInitialPos(index As Integer, printFile As String) As PointF
      Dim ScrX, ScrY As Single
      Select Case printFile
         Case "print_a.xml"
            Return New PointF(0, 68 * index + 2)
         Case "print_k.xml", "print_b.xml", "print_borbis.xml"
            Select Case index
               Case 0
                  ScrX = 0
                  ScrY = 0
               Case 1
                  ScrX = 148.5
                  ScrY = 0
               Case 2
                  ScrX = 0
                  ScrY = 105
               Case 3
                  ScrX = 148.5
                  ScrY = 105
               Case Else
            End Select
         Case Else
            Return New PointF(0, 0)
      End Select
      Return New PointF(ScrX, ScrY)
   End Function

   ''' <summary>
   ''' The language follows the route only when the sender and the consignee share a country: the
   ''' first two letters of each country, trimmed and upper-cased, must match. CZ to CZ gives CZ,
   ''' while CZ to SK gives EN; a match outside the seven listed codes also falls back to EN. The
   ''' result is left in PrnLang.
   ''' </summary>
   Private Function setPrnLang(fromCtr As String, toCtr As String) As String
      'zkratka jazyka vzniknuta sloucenim zdrojovy a cilovy zemi
      If Not String.IsNullOrEmpty(fromCtr) AndAlso
        Not String.IsNullOrEmpty(toCtr) AndAlso
        UCase(Trim(Mid(fromCtr, 1, 2))) = UCase(Trim(Mid(toCtr, 1, 2))) Then
         PrnLang = UCase(Trim(Mid(fromCtr, 1, 2)))
      Else
         PrnLang = "EN"
      End If
      If PrnLang <> "CZ" And PrnLang <> "HU" And PrnLang <> "SK" And PrnLang <> "RO" _
      And PrnLang <> "SI" And PrnLang <> "HR" And PrnLang <> "RS" Then PrnLang = "EN"
   End Function

   ''' <summary>
   ''' Prints the shipment whose first parcel number is given, with no log and with data transfer,
   ''' through the locked entry point.
   ''' </summary>
   Public Function PrintLabels(FirstParcelNr As String, Optional OwnerForm As Form = Nothing) As Boolean
      Dim parcelnumbers As New List(Of String)
      parcelnumbers.Add(FirstParcelNr)
      Dim pd() As ParcelData = Nothing
      Return PrintLabels(pd, parcelnumbers, Nothing, OwnerForm, False)
   End Function

   ''' <summary>
   ''' When UseCrefAsDocName is 1, each parcel becomes its own print job named after the consignee
   ''' reference.
   ''' </summary>
   Private ReadOnly Property useCrefAsDocName As Boolean
      Get
         If Not _useCrefAsDocName_Set Then
            _useCrefAsDocName = GetXmlAttr("PrinterSettings", "UseCrefAsDocName", "", "0") = "1"
            _useCrefAsDocName_Set = True
         End If
         Return _useCrefAsDocName
      End Get
   End Property

   ''' <summary>
   ''' Serialises PrintLabels calls, because the job's state lives in shared module fields.
   ''' </summary>
   Private locker As New Object()
   Public Function PrintLabels(Optional ByRef ForPrint() As ParcelData = Nothing,
                        Optional FirstParcels As List(Of String) = Nothing, Optional ParcelNrs As List(Of String) = Nothing,
                        Optional OwnerForm As Form = Nothing, Optional createLog As Boolean = False, Optional sortInfo As String = Nothing, Optional withDataTransfer As Boolean = True) As Boolean
      SyncLock locker
         ' Resetting the cursor before each job lets the page handler start from forPrnData(0).
         forPrnData = ForPrint
         OnePrnData = Nothing
         OnePrnDataIndex = -1
         Dim result As Boolean = printLabels_safe(ForPrint, FirstParcels, ParcelNrs, OwnerForm, createLog, sortInfo, withDataTransfer)
         Return result
      End SyncLock
   End Function

   ''' <summary>
   ''' Prints ForPrint, else the live parcels of the shipments FirstParcels or of ParcelNrs, in
   ''' sortInfo order, else every live parcel not printed yet. The layout is PrinterSettings/Type;
   ''' the A4 layouts fill a sheet's four slots from A4InitPos on. Printed parcels get their printed
   ''' date, a log row when createLog, and are sent when withDataTransfer. True when all printed.
   ''' </summary>
   Private Function printLabels_safe(ByRef ForPrint() As ParcelData, FirstParcels As List(Of String), ParcelNrs As List(Of String),
                                     OwnerForm As Form, createLog As Boolean, sortInfo As String, withDataTransfer As Boolean) As Boolean
      ' The lower-cased layout file name also decides the sheet mode, the orientation and the slot
      ' positions below.
      Dim printFile As String = LCase(GetXmlAttr("PrinterSettings", "Type", "", ""))
      Dim layout As XmlDocument = OpenXmlFile(Path.Combine(Application.StartupPath, printFile))
      If IsNothing(layout) Then Return False
      If IsNothing(ForPrint) Then
         ' FirstParcels wins over ParcelNrs; with neither, every parcel not yet printed is
         ' selected.
         Dim nrs As List(Of String) = If(FirstParcels, ParcelNrs)
         ' The IN list holds one ? per number, and the numbers are bound from nrs as parameters.
         Dim where As String = If(IsNothing(nrs), "(printed IS NULL OR printed='')", If(IsNothing(FirstParcels), "parcelnr", "firstpnr") & " IN (" & inParams(nrs) & ")")
         ' Without sortInfo the order is by first parcel number and then by parcel number, so the
         ' parcels of a shipment print together.
         Dim rows As DataTable = dbQuery("SELECT * FROM parcels WHERE (deleted IS NULL OR deleted='') AND " & where &
                                         " ORDER BY " & If(sortInfo, "firstpnr") & ", parcelnr", nrs?.ToArray())
         ' A query that returns Nothing leaves an empty array, which ends in the NoParcelData
         ' message.
         forPrnData = If(rows?.Rows.Cast(Of DataRow).Select(AddressOf toParcelData).ToArray(), {})
      End If
      If forPrnData.Length = 0 Then
         MessageBox.Show(OwnerForm, GetMsg("NoParcelData"), GetMsg("InfoTitle"))
         Return False
      End If
      Dim pnrs As List(Of String) = forPrnData.Select(Function(p) p.ParcelNr).ToList()
      ' The services of all parcels are fetched in one query and looked up by parcel number for
      ' each label; a parcel with no entry prints an empty Services field.
      Dim svcs As Dictionary(Of String, String) = GetAllServInString(dbQuery("SELECT parcelnr, serviceid, info FROM services WHERE parcelnr IN (" & inParams(pnrs) & ")", pnrs.ToArray()))
      A4Printing = {"print_a.xml", "print_k.xml", "print_b.xml", "print_borbis.xml"}.Contains(printFile)
      CustX = Val(GetXmlAttr("CustPrinter", "X", "", ""))
      CustY = Val(GetXmlAttr("CustPrinter", "Y", "", ""))
      ' With both a log folder and a log file set, the log goes to a dated subfolder under the
      ' same file name; otherwise reportFile is used as it is, and when it is Nothing no log is
      ' written.
      Dim logFile As String = If(String.IsNullOrEmpty(reportLogsFolder) OrElse IsNothing(reportFile), reportFile, Path.Combine(CreateFoldersByDate(reportLogsFolder), Path.GetFileName(reportFile)))

      Dim pdoc As New PrintDoc(Of PrintPclsData)
      If Not SetPrinterName(pdoc.PrinterSettings, "LabelPrinter") Then Return False
      ' Only the grid layouts print in landscape; print_a.xml stacks its labels on a portrait
      ' sheet.
      pdoc.DefaultPageSettings.Landscape = A4Printing AndAlso printFile <> "print_a.xml"
      ' Each page takes the job's next parcels from printedPcls: one, or up to a sheet's slots.
      AddHandler pdoc.PrintPage, Sub(s, e, d)
                                    ' On a sheet the first label goes into slot A4InitPos-1, so
                                    ' A4InitPos 3 starts at the lower-left cell; a label printer
                                    ' always uses slot 0.
                                    Dim slot As Integer = If(A4Printing, A4InitPos - 1, 0)
                                    Do
                                       ' OnePrnDataIndex runs across all pages and jobs, so with
                                       ' one job per parcel each new job continues at the next
                                       ' parcel.
                                       OnePrnDataIndex += 1
                                       OnePrnData = forPrnData(OnePrnDataIndex)
                                       margin = getLabelInitialPos(slot, printFile)
                                       drawLabel(e.Graphics, layout, OnePrnData, If(Not IsNothing(svcs) AndAlso svcs.ContainsKey(OnePrnData.ParcelNr), svcs(OnePrnData.ParcelNr), ""))
                                       ' Recorded only after drawLabel returns, so a label whose
                                       ' drawing throws is not counted as printed.
                                       printedIndexes.Add(OnePrnDataIndex)
                                       If d.createLog AndAlso Not IsNothing(logFile) Then CreatePrintLog(logFile, OnePrnData.ParcelNr, OnePrnData.to_addr.Reference)
                                       d.printedPcls.RemoveAt(0)
                                       slot += 1
                                    Loop While A4Printing AndAlso slot < 4 AndAlso d.printedPcls.Count > 0
                                    ' Only the first sheet starts at A4InitPos; every later sheet
                                    ' starts at slot 0.
                                    A4InitPos = 1
                                    e.HasMorePages = d.printedPcls.Count > 0
                                 End Sub
      printedIndexes = New List(Of Integer)
      Try
         ' One job per parcel when the parcel's reference names the document, otherwise one job
         ' for all parcels.
         Dim jobs As IEnumerable(Of List(Of String)) = If(useCrefAsDocName, pnrs.Select(Function(n) New List(Of String) From {n}), {New List(Of String)(pnrs)})
         For Each job As List(Of String) In jobs
            ' The next parcel to print is OnePrnDataIndex+1, so the document takes that parcel's
            ' consignee reference as its name.
            If useCrefAsDocName Then pdoc.DocumentName = forPrnData(OnePrnDataIndex + 1).to_addr.Reference
            pdoc.Print(New PrintPclsData With {.createLog = createLog, .printedPcls = job})
         Next
      Catch ex As Exception
         WriteLog("printLabels - " & ex.Message)
         MessageBox.Show(OwnerForm, ex.Message, GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      ' Clears the slot offset, so later drawing such as the test page is not shifted.
      margin = New PointF(0, 0)

      Dim printed As List(Of String) = printedIndexes.Select(Function(i) forPrnData(i).ParcelNr).ToList()
      If printed.Count = 0 Then Return False
      ' Only parcels still without a printed date are stamped, so a reprint keeps the first date.
      ' The parameters are the date followed by each parcel number, in the order of the
      ' placeholders.
      dbExec("UPDATE parcels SET printed=? WHERE (printed IS NULL OR printed='') AND parcelnr IN (" & inParams(printed) & ")",
             New Object() {Now.ToString(Date_Format)}.Concat(printed).ToArray())
      ' Parcel numbers go to the transfer as Long values; Val gives 0 for a non-numeric one.
      If withDataTransfer Then StartDataTransfer(False, OwnerForm, printed.Select(Function(n) CLng(Val(n))).ToArray())
      ' True only when every parcel that was gathered got drawn.
      Return printed.Count = forPrnData.Length
   End Function

   ''' <summary>
   ''' One ? placeholder per value, separated by commas, so three values give ?,?,?; the values
   ''' themselves are bound separately in the same order.
   ''' </summary>
   Private Function inParams(values As List(Of String)) As String
      Return String.Join(",", values.Select(Function(v) "?"))
   End Function

   ''' <summary>
   ''' One label: the layout's squares, lines, pictures and texts in the language of the route,
   ''' then the parcel's fields into the layout's nodes of the same names. A node the layout lacks
   ''' is not printed; OPT_COD (square and caption) comes only with a COD amount.
   ''' </summary>
   Private Sub drawLabel(g As Graphics, layout As XmlDocument, pd As ParcelData, services As String)
      ' PrnLang must be set before the texts and country names are drawn, since both read it.
      setPrnLang(pd.from_addr.Country, pd.to_addr.Country)
      PrintXmlSquare(layout, g)
      PrintXmlLine(layout, g)
      PrintXmlPicture(layout, g)
      PrintXmlText(layout, g)
      printOptionalTexts(g, layout, pd)
      With pd
         ' The barcode box comes from the layout's Barcode node; W and H are scaled, and X and Y
         ' are shifted like every other position.
         Draw2of5Barcode(g, GetPosition(layout, "Barcode", "X"), GetPosition(layout, "Barcode", "Y"), GetPosition(layout, "Barcode", "W"), GetPosition(layout, "Barcode", "H"), .ParcelNr)
         DrawOnPrinter(layout, g, .ParcelNr, "ParcelNr")
         DrawOnPrinter(layout, g, .PNum & "/" & .PCount, "PclCount")
         DrawOnPrinter(layout, g, .ClientNr, "ClientNr")
         ' Only the first ten characters of the stored import value are shown.
         DrawOnPrinter(layout, g, Mid(.Imported, 1, 10), "Date")
         DrawOnPrinter(layout, g, .Weight & " kg", "Weight")
         DrawOnPrinter(layout, g, .to_addr.Reference, "ClientRef")
         DrawOnPrinter(layout, g, services, "Services")
         drawAddress(g, layout, .from_addr, "Sender")
         drawAddress(g, layout, .to_addr, "Consig")
         ' Val treats an empty or non-numeric COD as 0, and then none of the COD parts are drawn.
         If Val(.Cod) <> 0 Then
            PrintXmlSquare(layout, g, "OPT_COD", True)
            PrintXmlText(layout, g, GetXmlNodeList("Text/OPT_COD", layout), True)
            ' The COD amount is always drawn in white through printInvert.
            DrawOnPrinter(layout, g, .Cod & " " & .Curr, "COD", True)
         End If
      End With
   End Sub

   ''' <summary>
   ''' Draws one address into the layout nodes named by the prefix plus Name, Street, City, Country
   ''' and Contact, such as SenderCity. The city line is the first two letters of the country, a
   ''' dash, the zip and the city (CZ-12345 City); the country line is the country's name in
   ''' PrnLang.
   ''' </summary>
   Private Sub drawAddress(g As Graphics, layout As XmlDocument, a As ClientData, node As String)
      DrawOnPrinter(layout, g, a.Name, node & "Name")
      ' Trim removes the spaces left at either end when parts are empty.
      DrawOnPrinter(layout, g, String.Format("{0} {1} {2}", a.Address, a.HouseNumber, a.HouseNumberInfo).Trim, node & "Street")
      DrawOnPrinter(layout, g, Mid(a.Country, 1, 2) & "-" & a.Zip & " " & a.City, node & "City")
      DrawOnPrinter(layout, g, getCountryNameByPrnLng(a.Country), node & "Country")
      DrawOnPrinter(layout, g, Trim(a.Contact & " " & a.Phone), node & "Contact")
   End Sub

   ''' <summary>
   ''' Builds a ParcelData from a parcels row, with the sender and consignee taken from the columns
   ''' prefixed from_ and to_, and IsoCode set to the first two letters of the country.
   ''' Convert.ToString turns DBNull into an empty string, so null columns read as empty; PNum and
   ''' PCount use Val, so empty values become 0.
   ''' </summary>
   Friend Function toParcelData(r As DataRow) As ParcelData
      Dim f = Function(c As String) Convert.ToString(r(c))
      Dim addr = Function(pre As String) New ClientData With {.Name = f(pre & "name"), .Address = f(pre & "address"), .HouseNumber = f(pre & "housenumber"),
         .HouseNumberInfo = f(pre & "housenumberinfo"), .Zip = f(pre & "zip"), .City = f(pre & "city"), .Country = f(pre & "country"),
         .IsoCode = Mid(f(pre & "country"), 1, 2), .Contact = f(pre & "contact"), .Phone = f(pre & "phone")}
      Dim pd As New ParcelData With {.ParcelNr = f("parcelnr"), .ClientNr = f("clientnr"), .Content = f("info"), .Weight = f("weight"), .Cod = f("cod"),
         .Curr = f("curr"), .Imported = f("imported"), .PNum = Val(f("nr")), .PCount = Val(f("pcount")), .DontMultiply = True, .from_addr = addr("from_"), .to_addr = addr("to_")}
      ' These consignee-only columns are set after construction, because addr fills only the
      ' columns that both addresses share.
      pd.to_addr.Reference = f("clientref")
      pd.to_addr.CodRef = f("codref")
      pd.to_addr.Email = f("email")
      pd.to_addr.SMS = f("smsnr")
      pd.to_addr.MatchCode = f("to_matchcode")
      Return pd
   End Function

   ''' <summary>
   ''' Asks for a parcel number (the last one printed is offered) and prints its label again; from
   ''' the label list with a log row, as the list prints.
   ''' </summary>
   Public Sub RePrintParcel(owner As Form, fromList As Boolean)
      Dim nr As String = GetInputVal(GetMsg("EnterParcelNr"), owner, If(IsNothing(forPrnData) OrElse forPrnData.Length = 0, "", forPrnData.Last.ParcelNr))
      If String.IsNullOrEmpty(nr) Then Exit Sub
      ' Selects by parcel number rather than by shipment, with data transfer off; deleted parcels
      ' are not found, and a parcel already printed keeps its first printed date.
      PrintLabels(Nothing, Nothing, New List(Of String) From {ParcelNrFormat(nr)}, owner, fromList, Nothing, False)
   End Sub

   ''' <summary>
   ''' Appends one semicolon-separated row of six fields: parcel number, date as yyyyMMdd, time as
   ''' HHmmss, 00, an empty field and the client reference, written as UTF-8.
   ''' </summary>
   Public Sub CreatePrintLog(ByVal LogFName As String, ByVal ParcelNr As String, ByVal ClientRef As String)
      Dim LogRow As String = ParcelNr & ";"
      LogRow &= Now.ToString("yyyyMMdd") & ";" & Now.ToString("HHmmss") & ";"
      LogRow &= "00" & ";"
      LogRow &= ";"
      LogRow &= ClientRef
      AddRowToFile(LogFName, LogRow, System.Text.Encoding.GetEncoding("UTF-8"), True, True)
   End Sub

   ''' <summary>
   ''' Draws an interleaved 2 of 5 barcode into a box of BWidth x BHeight printer units: digits are
   ''' taken in pairs, the first of each pair drawn as bars and the second as the gaps between them.
   ''' A value that is not a whole number prints the word TEXT instead.
   ''' </summary>
   Private Sub Draw2of5Barcode(ByRef g As Graphics, ByVal PosX As Single, ByVal PosY As Single,
                               ByVal BWidth As Single, ByVal BHeight As Single, ByVal BValue As String)
      ' One width pattern per digit, indexed by the digit; each character is a bar or gap width in
      ' modules.
      Dim BC2of5 = New String() {"11331", "31113", "13113", "33111", "11313", "31311", "13311", "11133", "31131", "13131"}
      Dim i As Integer
      Dim j As Integer
      Dim BCWidth As Integer
      Dim BarcodeBT As Single
      Dim BarcodeBT1 As String
      Dim BarcodeBT2 As String
      Dim CurrX As Single
      CurrX = PosX
      BValue = Trim(BValue)
      If Not IsNumeric(BValue) Then
         g.DrawString("TEXT", New Font("Arial CE", 14), Brushes.Black, PosX, PosY)
         Exit Sub
      End If
      If InStr(BValue, ".", CompareMethod.Binary) > 0 Or InStr(BValue, ",", CompareMethod.Binary) > 0 Then
         g.DrawString("TEXT", New Font("Arial CE", 14), Brushes.Black, PosX, PosY)
         Exit Sub
      End If
      ' Pairs need an even count, so an odd value gets a leading zero: 11 digits become 12.
      If Len(BValue) Mod 2 > 0 Then BValue = "0" & BValue
      ' Total width in modules: 9 per digit, plus 4 for the start (two narrow bars with their
      ' gaps) and 5 for the end (a wide bar, a gap and a narrow bar). 12 digits give 117 modules.
      BCWidth = Len(BValue) * 9 + 4 + 5

      ' Module width: the test page's 72 mm (283.5 units) over 117 modules gives about 2.42 units.
      BarcodeBT = BWidth / BCWidth
      ' The white background comes first, so the gaps show white even over a filled area.
      g.FillRectangle(Brushes.White, PosX, PosY, BWidth, BHeight)
      For i = 1 To 2
         g.FillRectangle(Brushes.Black, CurrX, PosY, BarcodeBT, BHeight)
         CurrX = CurrX + BarcodeBT * 2
      Next i
      For i = 1 To Len(BValue) Step 2
         ' The digit character indexes the table through an implicit conversion to Integer.
         BarcodeBT1 = BC2of5(Mid(BValue, i, 1))
         BarcodeBT2 = BC2of5(Mid(BValue, i + 1, 1))
         For j = 1 To 5
            Dim BarcodeBT_Div As Single
            ' The bar width comes from the first digit's pattern and is filled; the second digit's
            ' width below only advances CurrX, which leaves a gap.
            BarcodeBT_Div = BarcodeBT * CInt(Mid(BarcodeBT1, j, 1)) 'barcode quality mod.

            g.FillRectangle(Brushes.Black, CurrX, PosY, BarcodeBT_Div, BHeight)
            CurrX = CurrX + BarcodeBT_Div

            BarcodeBT_Div = BarcodeBT * CInt(Mid(BarcodeBT2, j, 1))
            CurrX = CurrX + BarcodeBT_Div
         Next j
      Next i
      ' End pattern: a 3-module bar, a 1-module gap, then a narrow bar.
      g.FillRectangle(Brushes.Black, CurrX, PosY, BarcodeBT * 3, BHeight)
      CurrX = CurrX + 3 * BarcodeBT
      CurrX = CurrX + BarcodeBT
      g.FillRectangle(Brushes.Black, CurrX, PosY, BarcodeBT * 1, BHeight)
   End Sub

   ''' <summary>
   ''' Breaks a value at a space near its middle when it is wider than W, the box is more than twice
   ''' the text's height and the value has a space. Two words split between them; with more words,
   ''' the space after the middle or the one before it is used, whichever is nearer, and a tie goes
   ''' to the one after. For "AB CDEF GH" (length 10), Pos is 5, the next space is at 8 and the
   ''' previous one at 3; since 8-5=3 is more than 5-3=2, it splits at 3 into "AB" and "CDEF GH".
   ''' </summary>
   Private Function SplitTo2Rows(ByVal DrawString As String, ByVal g As Graphics, ByVal DFont As Font, ByVal H As Single, ByVal W As Single) As String
      If g.MeasureString(DrawString, DFont).Width > W And H / g.MeasureString(DrawString, DFont).Height > 2 And Split(DrawString, " ").Length > 1 Then
         Dim Pos As Integer = DrawString.Length \ 2
         Dim MovePos As Integer = 0
         Dim Arr() As String = Split(DrawString, " ")
         Select Case Arr.Length
            Case 2
               MovePos = Arr(0).Length + 1
            Case Else
               Dim J1 As Integer = InStr(Pos, DrawString, " ")
               Dim J2 As Integer = InStrRev(DrawString, " ", Pos)
               If J1 = 0 OrElse (J1 - Pos > Pos - J2) Then
                  MovePos = J2
               Else
                  MovePos = J1
               End If
         End Select
         ' The space itself is dropped and replaced by a line break.
         Return Mid(DrawString, 1, MovePos - 1) & vbCrLf & Mid(DrawString, MovePos + 1)
      End If
      Return DrawString
   End Function

   ''' <summary>
   ''' Points the settings at the printer saved under PrinterSettings/&lt;PrinterNodeName&gt;, or
   ''' keeps the default printer when none is saved. If the name is not a usable printer, a dialog
   ''' asks for one and the choice is saved; cancelling returns False, and the callers then stop.
   ''' </summary>
   Public Function SetPrinterName(ByRef PrnSettings As PrinterSettings, ByVal PrinterNodeName As String) As Boolean
      Dim defaultPrinterName As String = PrnSettings.PrinterName
      Dim printerName As String = GetXmlAttr("PrinterSettings", PrinterNodeName, "", "")
      If printerName = "" Then printerName = defaultPrinterName
      ' Errors from the name are ignored here; the IsValid check below handles a printer that
      ' cannot be used.
      Try
         PrnSettings.PrinterName = printerName
      Catch ex As Exception
      End Try
      If Not PrnSettings.IsValid Then
         Dim printDlg As New PrintDialog()
         With printDlg
            .AllowPrintToFile = False
            .AllowCurrentPage = False
            .AllowSelection = False
            .AllowSomePages = False
            .ShowHelp = False
         End With
         If printDlg.ShowDialog() = DialogResult.OK Then
            PrnSettings.PrinterName = printDlg.PrinterSettings.PrinterName
            SetXmlAttr("PrinterSettings", PrinterNodeName, PrnSettings.PrinterName, "")
         Else
            Return False
         End If
      End If
      Return True
   End Function

   ''' <summary>
   ''' Draws only the Square nodes named nodeName; OPT_COD is drawn with OPTPrint True, so the
   ''' optional square is included.
   ''' </summary>
   Public Sub PrintXmlSquare(ByVal PrintXmlDoc As XmlDocument, ByVal MyGraphics As Graphics, ByVal nodeName As String, Optional OPTPrint As Boolean = False)
      PrintXmlSquare(PrintXmlDoc, MyGraphics, GetXmlNodeList("Square/" & nodeName, PrintXmlDoc), OPTPrint)
   End Sub
   ''' <summary>
   ''' Draws each Square child as a rectangle of W x H at X, Y, rotated by R degrees about its
   ''' top-left corner. A Fill other than "0" fills it with getFillColor, while Fill "0" draws only
   ''' the outline; OPT_ nodes need OPTPrint. The transform is undone step by step, so the Graphics
   ''' is left as it was found.
   ''' </summary>
   Public Sub PrintXmlSquare(ByVal PrintXmlDoc As XmlDocument, ByVal MyGraphics As Graphics, Optional MyNodes As XmlNodeList = Nothing, Optional OPTPrint As Boolean = False)
      If IsNothing(MyNodes) Then MyNodes = GetXmlNodeList("Square/*", PrintXmlDoc)
      If IsNothing(MyNodes) Then Exit Sub
      For Each CNode As XmlNode In MyNodes
         If UCase(Mid(CNode.Name, 1, 4)) <> "OPT_" Or OPTPrint Then
            Dim X1 As Long = GetPosition(PrintXmlDoc, "Square/" & CNode.Name, "X")
            Dim Y1 As Long = GetPosition(PrintXmlDoc, "Square/" & CNode.Name, "Y")
            Dim W As Long = GetPosition(PrintXmlDoc, "Square/" & CNode.Name, "W")
            Dim H As Long = GetPosition(PrintXmlDoc, "Square/" & CNode.Name, "H")
            With MyGraphics
               .TranslateTransform(X1, Y1)
               .RotateTransform(Val(GetXmlAttr("Square/" & CNode.Name, "R", PrintXmlDoc)))
               Dim WithFill As String = GetXmlAttr("Square/" & CNode.Name, "Fill", PrintXmlDoc)
               If WithFill <> "0" Then
                  Using fillBrush As New SolidBrush(getFillColor(WithFill))
                     .FillRectangle(fillBrush, 0, 0, W, H)
                  End Using
               Else
                  .DrawRectangle(Pens.Black, 0, 0, W, H)
               End If
               .RotateTransform(-Val(GetXmlAttr("Square/" & CNode.Name, "R", PrintXmlDoc)))
               .TranslateTransform(-X1, -Y1)
            End With
         End If
      Next
      MyNodes = Nothing
   End Sub

   ''' <summary>
   ''' Fill is a colour name ("LightGray"); any other value, such as "1", fills black.
   ''' </summary>
   Private Function getFillColor(fill As String) As Color
      ' FromName gives an unknown colour for names it does not have, and IsKnownColor rejects that
      ' colour.
      Dim c As Color = Color.FromName(fill)
      Return If(c.IsKnownColor, c, Color.Black)
   End Function

   ''' <summary>
   ''' Draws each Picture child as the image file FName, relative to the program folder, stretched
   ''' to W x H at X, Y and turned by R. Each image is loaded and disposed at every draw, so the
   ''' file is read again for each label.
   ''' </summary>
   Public Sub PrintXmlPicture(ByVal PrintXmlDoc As XmlDocument, ByVal MyGraphics As Graphics, Optional MyNodes As XmlNodeList = Nothing, Optional OPTPrint As Boolean = False)
      If IsNothing(MyNodes) Then MyNodes = GetXmlNodeList("Picture/*", PrintXmlDoc)
      If IsNothing(MyNodes) Then Exit Sub
      For Each CNode As XmlNode In MyNodes
         If UCase(Mid(CNode.Name, 1, 4)) <> "OPT_" Or OPTPrint Then
            Dim X1 As Long = GetPosition(PrintXmlDoc, "Picture/" & CNode.Name, "X")
            Dim Y1 As Long = GetPosition(PrintXmlDoc, "Picture/" & CNode.Name, "Y")
            Dim W As Long = GetPosition(PrintXmlDoc, "Picture/" & CNode.Name, "W")
            Dim H As Long = GetPosition(PrintXmlDoc, "Picture/" & CNode.Name, "H")
            ' A missing R attribute means no rotation.
            Dim nodeR As Long = If(IsNothing(CNode.Attributes("R")), 0, Val(CNode.Attributes("R").Value))
            Dim FName = Application.StartupPath & "\" & CNode.Attributes("FName").Value

            With MyGraphics
               .TranslateTransform(X1, Y1)
               .RotateTransform(nodeR)
               Using img As Image = Image.FromFile(FName)
                  .DrawImage(img, 0, 0, W, H)
               End Using
               .RotateTransform(-nodeR)
               .TranslateTransform(-X1, -Y1)
            End With
         End If
      Next
      MyNodes = Nothing
   End Sub

   ''' <summary>
   ''' Returns the full country name in PrnLang when the countries list knows the value, otherwise
   ''' the value as stored.
   ''' </summary>
   Private Function getCountryNameByPrnLng(countryName As String) As String
      Dim crObj As CountryRecord
      If Countries.This.GetRecord(countryName, crObj) Then
         Return crObj.GetFullName(PrnLang)
      Else
         Return countryName
      End If
   End Function

   ''' <summary>
   ''' Draws the layout's static texts, taking each node's Text_&lt;PrnLang&gt; attribute and
   ''' falling back to Text_EN when the node lacks it; with PrnLang HU and no Text_HU, Text_EN is
   ''' printed. Fonts, the gray or white brush and fitting to width work as in DrawOnPrinter, but
   ''' every attribute is read from the node itself. FontName, FontSize, FontBold and FontItalic
   ''' must therefore exist, White must exist when Gray is absent, and Text_EN must exist when the
   ''' language text is absent, or the read of .Value fails.
   ''' </summary>
   Public Sub PrintXmlText(ByVal PrintXmlDoc As XmlDocument, ByVal MyGraphics As Graphics, Optional MyNodes As XmlNodeList = Nothing, Optional OPTPrint As Boolean = False)
      ' Vysej vsechny objekty Text a vytiskni jejich texty
      If IsNothing(MyNodes) Then MyNodes = GetXmlNodeList("Text/*", PrintXmlDoc)
      If IsNothing(MyNodes) Then Exit Sub
      For Each CNode As XmlNode In MyNodes
         If UCase(Mid(CNode.Name, 1, 4)) <> "OPT_" Or OPTPrint Then
            Dim X1 As Double = GetPosition(CNode, "X")
            Dim Y1 As Double = GetPosition(CNode, "Y")
            Dim W As Double = GetPosition(CNode, "W")
            Dim H As Double = GetPosition(CNode, "H")
            Dim R As Double = GetPosition(CNode, "R")
            Dim FonName As String = CNode.Attributes("FontName").Value
            Dim FonSize As Integer = Val(CNode.Attributes("FontSize").Value)
            Dim FonBold As Boolean = IIf(Val(CNode.Attributes("FontBold").Value) = 0, False, True)
            Dim FonItalic As Boolean = IIf(Val(CNode.Attributes("FontItalic").Value) = 0, False, True)
            Dim FontStyle As System.Drawing.FontStyle
            If FonBold And FonItalic Then ' -- font bold + italic
               FontStyle = Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic
            ElseIf FonBold Then ' -- font bold
               FontStyle = Drawing.FontStyle.Bold
            ElseIf FonItalic Then ' -- font italic
               FontStyle = Drawing.FontStyle.Italic
            Else
               FontStyle = Drawing.FontStyle.Regular
            End If
            Dim sBrush As Brush
            If Not IsNothing(CNode.Attributes("Gray")) Then
               Dim MyGray As Integer = Val(CNode.Attributes("Gray").Value)
               sBrush = New SolidBrush(Color.FromArgb(255 * (MyGray / 100), Color.Black))
            Else
               sBrush = IIf(Val(CNode.Attributes("White").Value) = 0, Brushes.Black, Brushes.White)
            End If

            Dim sFont As Font = New Font(FonName, FonSize, FontStyle)
            Dim sText As String

            If IsNothing(CNode.Attributes("Text_" & UCase(PrnLang))) Then
               sText = CNode.Attributes("Text_EN").Value
            Else
               sText = CNode.Attributes("Text_" & UCase(PrnLang)).Value
            End If

            ' There is no two-row split here; only || breaks lines.
            sText = Replace(sText, "||", vbCrLf)

            Dim NewWidth As Single = 0

            NewWidth = W / MyGraphics.MeasureString(sText, sFont).Width
            With MyGraphics
               .TranslateTransform(X1, Y1)
               .RotateTransform(R)
               If NewWidth < 1 And NewWidth > 0 Then .ScaleTransform(NewWidth, 1)
               .DrawString(sText, sFont, sBrush, New RectangleF(0, 0, IIf(NewWidth < 1 And NewWidth > 0, W / NewWidth, W), H))
               ' As in DrawOnPrinter, the whole transform is cleared after each text.
               .ResetTransform()
            End With
         End If
      Next
      MyNodes = Nothing
   End Sub

End Module
