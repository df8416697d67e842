Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml

''' <summary>
''' The label lists (Reports\ReportN.xml) of mdlPrint; built together with mdlPrint.vb.
''' </summary>
Partial Module mdlPrint

   ''' <summary>
   ''' Prints the report PrintDoc for the live parcels whose dateType date falls on FromDate to
   ''' ToDate: a title, a caption row and a row a parcel with the report's fields (Reports\
   ''' R_Config.xml: DefText caption, Sql column) in its order (Sql/@OrderBy), and with SumPrint
   ''' the totals of the Sum fields. OnlyToFile saves the rows as CSV instead. Fields that need it
   ''' get the parcel statuses refreshed first. False when nothing was printed.
   ''' </summary>
   Public Function PrintReport(owner As Form) As Boolean
      Dim cfg As XmlDocument = OpenXmlFile(Path.Combine(Application.StartupPath, "Reports", "R_Config.xml"), True)
      Dim fields As XmlNodeList = GetXmlNodeList("Fields/*", PrintDoc)
      If IsNothing(cfg) OrElse IsNothing(fields) Then Return False
      If UpdateReq(PrintDoc) Then WSC.ParcelStatuses.Update()
      Dim names As List(Of String) = fields.Cast(Of XmlNode).Select(Function(f) f.Attributes("Name").Value).ToList()
      Dim widths As List(Of Single) = fields.Cast(Of XmlNode).Select(Function(f) CSng(Val(MyAttrVal(f.Attributes("Width"))))).ToList()
      Dim col = Function(n As String) GetXmlAttr("Fields/" & n, "Sql", cfg)
      Dim order As String = GetXmlAttr("Sql", "OrderBy", PrintDoc)
      Dim dateField As String = getDateFieldName(dateType)
      Dim data As DataTable = dbQuery("SELECT " & String.Join(", ", names.Select(Function(n) col(n) & " AS " & n)) & " FROM parcels WHERE (deleted IS NULL OR deleted='') AND " &
                                      dateField & ">=? AND " & dateField & "<?" & If(order = "", "", " ORDER BY " & String.Join(", ", order.Split(","c).Select(col))),
                                      FromDate.ToString("yyyy.MM.dd"), ToDate.AddDays(1).ToString("yyyy.MM.dd"))
      If IsNothing(data) OrElse data.Rows.Count = 0 Then
         MessageBox.Show(owner, GetMsg("NoParcelData"), GetMsg("InfoTitle"))
         Return False
      End If
      For Each n As String In names
         data.Columns(n).Caption = GetXmlAttr("Fields/" & n, "DefText", cfg)
      Next
      If GetXmlAttr("General", "OnlyToFile", PrintDoc) = "1" Then
         Dim fName As String = GetFileFromDlg("Save", "", "CSV|*.csv", "csv")
         If fName = "" Then Return False
         DataTableToCsv(data, fName)
         Return True
      End If

      Dim totals As List(Of String) = names.Select(Function(n, k) If(GetXmlAttr("Fields/" & n, "Sum", cfg) = "1", data.Rows.Cast(Of DataRow).Sum(Function(r) Val(Convert.ToString(r(n)))).ToString(),
                                                                   If(k = 0, data.Rows.Count.ToString(), ""))).ToList()
      Dim fnt As New Font(GetXmlAttr("General", "FontName", PrintDoc, "Arial"), CSng(Val(GetXmlAttr("General", "FontSize", PrintDoc, "8"))))
      Dim title As String = GetXmlAttr("General", "Name", PrintDoc) & "   " & FromDate.ToString("yyyy.MM.dd") & " - " & ToDate.ToString("yyyy.MM.dd")
      Dim doc As New PrintDocument With {.DocumentName = title}
      doc.DefaultPageSettings.Landscape = GetXmlAttr("General", "Landscape", PrintDoc) = "1"
      Dim i As Integer = 0
      ' In millimetres (times IpM) from a 12 mm margin; a page ends a row early, so the totals fit.
      ' Mono reports the bounds of a landscape page unturned, hence pageH.
      Dim pageH = Function(b As Rectangle) If(doc.DefaultPageSettings.Landscape, Math.Min(b.Width, b.Height), Math.Max(b.Width, b.Height)) / IpM
      AddHandler doc.PrintPage, Sub(s, e)
                                   Dim h As Single = fnt.SizeInPoints * 0.45F
                                   Dim y As Single = 12
                                   drawReportRow(e.Graphics, New Font(fnt, FontStyle.Bold), New List(Of String) From {title}, New List(Of Single) From {180}, y, h)
                                   y += 2 * h
                                   drawReportRow(e.Graphics, fnt, names.Select(Function(n) data.Columns(n).Caption).ToList(), widths, y, h)
                                   Do While i < data.Rows.Count AndAlso y + 3 * h < pageH(e.PageBounds) - 12
                                      y += h
                                      drawReportRow(e.Graphics, fnt, names.Select(Function(n) Convert.ToString(data.Rows(i)(n))).ToList(), widths, y, h)
                                      i += 1
                                   Loop
                                   e.HasMorePages = i < data.Rows.Count
                                   If Not e.HasMorePages AndAlso GetXmlAttr("General", "SumPrint", PrintDoc) = "1" Then drawReportRow(e.Graphics, fnt, totals, widths, y + 1.5F * h, h)
                                End Sub
      Try
         doc.Print()
      Catch ex As Exception
         WriteLog("PrintReport - " & ex.Message)
         MessageBox.Show(owner, ex.Message, GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
         Return False
      End Try
      Return True
   End Function

   Private Sub drawReportRow(g As Graphics, fnt As Font, cells As List(Of String), widths As List(Of Single), y As Single, h As Single)
      Dim sf As New StringFormat With {.FormatFlags = StringFormatFlags.NoWrap, .Trimming = StringTrimming.EllipsisCharacter}
      Dim x As Single = 12
      For k As Integer = 0 To cells.Count - 1
         g.TranslateTransform(x * IpM, y * IpM)
         g.DrawString(cells(k), fnt, Brushes.Black, New RectangleF(0, 0, widths(k) * IpM, h * IpM), sf)
         g.TranslateTransform(-x * IpM, -y * IpM)
         x += widths(k) + 1
      Next
   End Sub

End Module
