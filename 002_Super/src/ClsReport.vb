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
                SetSize(Page, Ns + "PageWidth", If(PageSetup.Landscape, PageSetup.PaperSize.Height, PageSetup.PaperSize.Width))
                SetSize(Page, Ns + "PageHeight", If(PageSetup.Landscape, PageSetup.PaperSize.Width, PageSetup.PaperSize.Height))
                SetSize(Page, Ns + "LeftMargin", PageSetup.Margins.Left)
                SetSize(Page, Ns + "RightMargin", PageSetup.Margins.Right)
                SetSize(Page, Ns + "TopMargin", PageSetup.Margins.Top)
                SetSize(Page, Ns + "BottomMargin", PageSetup.Margins.Bottom)
            Next
        End If

        Dim Target As String = Path.Combine(Path.GetTempPath(), "Super", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Target)
        Target = Path.Combine(Target, Path.GetFileName(ReportFile))
        Report.Save(Target)
        Return Target
    End Function

    ' Printer sizes are in hundredths of an inch.
    Private Sub SetSize(ByVal Page As XElement, ByVal Name As XName, ByVal Hundredths As Integer)
        Page.SetElementValue(Name, (Hundredths / 100).ToString(Globalization.CultureInfo.InvariantCulture) & "in")
    End Sub

    Public Sub PrintReport(ByVal Report As LocalReport, ByVal PrinterName As String)
        Report.Print(PrinterName)
    End Sub
End Module
