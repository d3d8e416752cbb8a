Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml.Linq
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Reports: a copy of the report definition carrying the values of its parameters and the page of
''' the chosen printer, and the printing of a report.
''' </summary>
Public Module ClsReport
    ' The page of ClsSetting.PrinterName, read after login.
    Private PageSetup As PageSettings

    Public Sub FillPrinter(ByVal Cmb As ComboBox)
        Cmb.Items.Clear()
        For Each Printer As String In PrinterSettings.InstalledPrinters
            Cmb.Items.Add(Printer)
        Next
    End Sub

    Public Sub ReadPrintPageSetup()
        Dim Printer As New PrinterSettings
        If ClsSetting.PrinterName <> "" Then Printer.PrinterName = ClsSetting.PrinterName
        PageSetup = If(Printer.IsValid, Printer.DefaultPageSettings, Nothing)
    End Sub

    ''' <summary>
    ''' Copies ReportFile of Folder (a bare definition when there is none) with each parameter's
    ''' value as its default, the QR code as the embedded image "QrCode" and the page size and
    ''' margins of the chosen printer; returns the path of the copy.
    ''' </summary>
    Public Function CreateReportWithFormat(ByVal ReportFile As String, ByVal Folder As String, ByVal Parameters() As ReportParameter,
                                           Optional ByVal QrImage As Image = Nothing) As String
        Dim Source As String = Path.Combine(Folder, ReportFile)
        Dim Report As XElement
        If File.Exists(Source) Then
            Report = XDocument.Load(Source).Root
        Else
            Report = New XElement(XName.Get("Report", "http://schemas.microsoft.com/sqlserver/reporting/2008/01/reportdefinition"))
        End If
        Dim Ns As XNamespace = Report.Name.Namespace

        Dim Definitions As XElement = Report.Element(Ns + "ReportParameters")
        If Definitions Is Nothing Then
            Definitions = New XElement(Ns + "ReportParameters")
            Report.Add(Definitions)
        End If
        For Each Parameter As ReportParameter In Parameters
            Dim Definition As XElement = Definitions.Elements(Ns + "ReportParameter").FirstOrDefault(Function(x) String.Equals(CStr(x.Attribute("Name")), Parameter.Name, StringComparison.OrdinalIgnoreCase))
            If Definition Is Nothing Then
                Definition = New XElement(Ns + "ReportParameter", New XAttribute("Name", Parameter.Name), New XElement(Ns + "DataType", "String"))
                Definitions.Add(Definition)
            End If
            Definition.Elements(Ns + "DefaultValue").Remove()
            Dim Before As XElement = If(Definition.Element(Ns + "Nullable"), Definition.Element(Ns + "DataType"))
            Before.AddAfterSelf(New XElement(Ns + "DefaultValue",
                New XElement(Ns + "Values", Parameter.Values.Cast(Of String).Select(Function(v) New XElement(Ns + "Value", v)))))
        Next

        If QrImage IsNot Nothing Then
            Dim Images As XElement = Report.Element(Ns + "EmbeddedImages")
            If Images Is Nothing Then
                Images = New XElement(Ns + "EmbeddedImages")
                Report.Add(Images)
            End If
            Images.Elements(Ns + "EmbeddedImage").Where(Function(x) CStr(x.Attribute("Name")) = "QrCode").Remove()
            Using Png As New MemoryStream
                QrImage.Save(Png, Imaging.ImageFormat.Png)
                Images.Add(New XElement(Ns + "EmbeddedImage", New XAttribute("Name", "QrCode"),
                                        New XElement(Ns + "MIMEType", "image/png"), New XElement(Ns + "ImageData", Convert.ToBase64String(Png.ToArray))))
            End Using
        End If

        If PageSetup IsNot Nothing Then
            For Each Page As XElement In Report.Descendants(Ns + "Page").ToList
                SetPage(Page, PageSetup, Ns + "PageWidth", Ns + "PageHeight", Ns + "LeftMargin", Ns + "RightMargin", Ns + "TopMargin", Ns + "BottomMargin")
            Next
        End If

        Dim Target As String = Path.Combine(Path.GetTempPath(), "Super")
        Directory.CreateDirectory(Target)
        Target = Path.Combine(Target, Path.GetFileName(ReportFile))
        Report.Save(Target)
        Return Target
    End Function

    ' The width, height and left, right, top and bottom margins of the page, in inches, as the elements Names of Target.
    Private Sub SetPage(ByVal Target As XElement, ByVal Page As PageSettings, ByVal ParamArray Names() As XName)
        ' Printer sizes are in hundredths of an inch.
        Dim Sizes() As Integer = {If(Page.Landscape, Page.PaperSize.Height, Page.PaperSize.Width), If(Page.Landscape, Page.PaperSize.Width, Page.PaperSize.Height),
                                  Page.Margins.Left, Page.Margins.Right, Page.Margins.Top, Page.Margins.Bottom}
        For i As Integer = 0 To Names.Length - 1
            Target.SetElementValue(Names(i), (Sizes(i) / 100).ToString(Globalization.CultureInfo.InvariantCulture) & "in")
        Next
    End Sub

    ''' <summary>
    ''' The report ReportFile of the report folder, titled Title, on the row of View whose ID is Id:
    ''' previewed, or printed on the chosen printer when the options say not to show it.
    ''' </summary>
    Public Sub PreviewOrPrint(ByVal ReportFile As String, ByVal View As String, ByVal Title As String, ByVal Id As Integer)
        Dim Parameters() As ReportParameter = {New ReportParameter("ReportTitle", Title), New ReportParameter("FormatNumber", getFormatNumber(False)),
            New ReportParameter("FormatDate", ClsSetting.DateFormat), New ReportParameter("FormatTime", ClsSetting.TimeFormat), New ReportParameter("LoginName", currentLoginUserName)}
        Dim Viewer As New FrmPrintViewer({New ReportDataSource("DataSet1", ClsDb.GetDataTable(View, "*", "ID = @0", "", {Id}))}, False)
        Viewer.RptViewer.LocalReport.ReportPath = CreateReportWithFormat(ReportFile, Application.StartupPath & "\report\", Parameters)
        Viewer.RptViewer.RefreshReport()
        If ClsOption.GetOptionScalar(IntOption.ShowDialog) Then Viewer.Show() Else PrintReport(Viewer.RptViewer.LocalReport, ClsSetting.PrinterName) : Viewer.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the report on the printer named without showing it: each page rendered as an image
    ''' at the size and margins of that printer's page, then printed page by page.
    ''' </summary>
    Public Sub PrintReport(ByVal Report As LocalReport, ByVal PrinterName As String)
        Dim Pages As New List(Of Stream)
        Dim Warnings As Warning() = Nothing
        Using Document As New PrintDocument
            If PrinterName <> "" Then Document.PrinterSettings.PrinterName = PrinterName
            Dim DeviceInfo As New XElement("DeviceInfo", New XElement("OutputFormat", "EMF"))
            SetPage(DeviceInfo, Document.DefaultPageSettings, "PageWidth", "PageHeight", "MarginLeft", "MarginRight", "MarginTop", "MarginBottom")
            Report.Render("Image", DeviceInfo.ToString, Function(Name As String, Extension As String, Encoding As Text.Encoding, MimeType As String, WillSeek As Boolean)
                                                            Pages.Add(New MemoryStream)
                                                            Return Pages.Last
                                                        End Function, Warnings)
            Dim Index As Integer = 0
            AddHandler Document.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                               Pages(Index).Position = 0
                                               Using Page As Image = Image.FromStream(Pages(Index))
                                                   e.Graphics.DrawImage(Page, New Rectangle(e.PageBounds.Left - CInt(e.PageSettings.HardMarginX), e.PageBounds.Top - CInt(e.PageSettings.HardMarginY),
                                                                                            e.PageBounds.Width, e.PageBounds.Height))
                                               End Using
                                               Index += 1
                                               e.HasMorePages = Index < Pages.Count
                                           End Sub
            If Pages.Count > 0 Then Document.Print()
        End Using
        For Each Page As Stream In Pages
            Page.Dispose()
        Next
    End Sub
End Module
