' Stands in for Microsoft.Reporting.WinForms' LocalReport, ReportDataSource, ReportParameter,
' CreateStreamCallback and Warning: a report is its name, its parameters (the DefaultValue of each
' ReportParameter in the report definition at ReportPath, then the values given to SetParameters)
' and its data sources. No RDLC layout is rendered: Render draws the name, the parameters and the
' rows of each data source as pages, one PNG image per page into the streams it is given, whatever
' the format and the device info's OutputFormat (Mono cannot write EMF); it gives no warnings. The
' viewer prints the same pages through a PrintDocument.
Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml.Linq

Public Class ReportDataSource
    Public Property Name As String
    Public Property Value As Object

    Public Sub New(Name As String, Value As DataTable)
        Me.Name = Name
        Me.Value = Value
    End Sub
End Class

Public Class ReportDataSourceCollection
    Inherits Collection(Of ReportDataSource)
End Class

Public Class ReportParameter
    Public Property Name As String
    Public ReadOnly Property Values As New StringCollection

    Public Sub New(Name As String, Value As String)
        Me.Name = Name
        Values.Add(Value)
    End Sub
End Class

Public Class ReportParameterInfo
    Public ReadOnly Property Name As String
    Public ReadOnly Property Values As IList(Of String)

    Friend Sub New(Name As String, Values As IList(Of String))
        Me.Name = Name
        Me.Values = Values
    End Sub
End Class

Public Class ReportParameterInfoCollection
    Inherits ReadOnlyCollection(Of ReportParameterInfo)

    Friend Sub New(Parameters As IList(Of ReportParameterInfo))
        MyBase.New(Parameters)
    End Sub
End Class

Public Delegate Function CreateStreamCallback(Name As String, Extension As String, Encoding As Text.Encoding, MimeType As String, WillSeek As Boolean) As Stream

Public Class Warning
End Class

Public Class LocalReport
    Private ReadOnly Values As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)

    Public Property ReportPath As String = ""
    Public ReadOnly Property DataSources As New ReportDataSourceCollection

    ''' <summary>The report's name: the name of the report file.</summary>
    Public ReadOnly Property DisplayName As String
        Get
            Return Path.GetFileNameWithoutExtension(If(ReportPath, "").Replace("\", "/"))
        End Get
    End Property

    Public Sub SetParameters(Parameters As IEnumerable(Of ReportParameter))
        For Each Parameter In Parameters
            Values(Parameter.Name) = Parameter.Values.Cast(Of String).ToList
        Next
    End Sub

    ''' <summary>The parameters the report definition declares, with their values, then any others set.</summary>
    Public Function GetParameters() As ReportParameterInfoCollection
        Dim Names As New List(Of String)
        Dim Defaults As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
        If ReportPath <> "" AndAlso File.Exists(ReportPath) Then
            Dim Definition As XDocument
            Using Stream = File.OpenRead(ReportPath)
                Definition = XDocument.Load(Stream)
            End Using
            For Each Parameter In Definition.Descendants().Where(Function(x) x.Name.LocalName = "ReportParameter")
                Dim Name As String = CStr(Parameter.Attribute("Name"))
                If Name Is Nothing Then Continue For
                Names.Add(Name)
                Defaults(Name) = Parameter.Elements().Where(Function(x) x.Name.LocalName = "DefaultValue").Descendants().Where(Function(x) x.Name.LocalName = "Value").Select(Function(x) x.Value).ToList
            Next
        End If
        Names.AddRange(Values.Keys.Where(Function(k) Not Names.Contains(k, StringComparer.OrdinalIgnoreCase)))
        Return New ReportParameterInfoCollection(Names.Select(Function(n) New ReportParameterInfo(n, If(Values.ContainsKey(n), Values(n), Defaults(n)))).ToList)
    End Function

    ''' <summary>
    ''' Renders the report's pages at the PageWidth, PageHeight and MarginLeft, MarginRight, MarginTop,
    ''' MarginBottom of DeviceInfo (in inches), each a PNG image written to a stream of CreateStream.
    ''' </summary>
    Public Sub Render(Format As String, DeviceInfo As String, CreateStream As CreateStreamCallback, ByRef Warnings As Warning())
        Dim Info = XElement.Parse(DeviceInfo)
        Dim Hundredths = Function(Name As String) CInt(Double.Parse(Info.Element(Name).Value.Replace("in", ""), Globalization.CultureInfo.InvariantCulture) * 100)
        Dim Page As New Size(Hundredths("PageWidth"), Hundredths("PageHeight"))
        Dim Bounds As New Rectangle(Hundredths("MarginLeft"), Hundredths("MarginTop"), Page.Width - Hundredths("MarginLeft") - Hundredths("MarginRight"),
                                   Page.Height - Hundredths("MarginTop") - Hundredths("MarginBottom"))
        Using Document As New ReportPrintDocument(Me)
            Document.Start()
            Dim Number As Integer = 0
            Do
                Number += 1
                Using Image = Document.PageImage(Page, Bounds)
                    Image.Save(CreateStream(DisplayName & "_" & Number, "png", Nothing, "image/png", True), Imaging.ImageFormat.Png)
                End Using
            Loop While Document.MorePages
        End Using
        Warnings = New Warning() {}
    End Sub

    Friend Function CreatePrintDocument() As PrintDocument
        Return New ReportPrintDocument(Me)
    End Function
End Class

''' <summary>
''' Prints a report as lines: its name, one line per parameter, then for each data source its name,
''' a header row and its rows, the columns as wide as their text (narrowed to fit the page).
''' </summary>
Friend Class ReportPrintDocument
    Inherits PrintDocument

    Private Class PrintLine
        Public Font As Font
        Public Table As DataTable
        Public Cells() As String
    End Class

    Private ReadOnly Report As LocalReport
    Private ReadOnly TitleFont As New Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold)
    Private ReadOnly BoldFont As New Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold)
    Private ReadOnly PlainFont As New Font(FontFamily.GenericSansSerif, 9)
    Private Lines As List(Of PrintLine)
    Private Widths As Dictionary(Of DataTable, Single())
    Private Index As Integer

    Public Sub New(Report As LocalReport)
        Me.Report = Report
        DocumentName = Report.DisplayName
    End Sub

    Private Sub AddLine(Font As Font, Table As DataTable, ParamArray Cells() As String)
        Lines.Add(New PrintLine With {.Font = Font, .Table = Table, .Cells = Cells})
    End Sub

    Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        Start()
    End Sub

    ''' <summary>Lays the report out as lines, from the first page on.</summary>
    Friend Sub Start()
        Lines = New List(Of PrintLine)
        Widths = Nothing
        Index = 0
        AddLine(TitleFont, Nothing, Report.DisplayName)
        For Each Parameter In Report.GetParameters()
            AddLine(PlainFont, Nothing, Parameter.Name & ": " & String.Join(", ", Parameter.Values))
        Next
        For Each Source In Report.DataSources
            AddLine(PlainFont, Nothing, "")
            AddLine(BoldFont, Nothing, Source.Name)
            Dim Table = TryCast(Source.Value, DataTable)
            If Table Is Nothing Then Continue For
            AddLine(BoldFont, Table, Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray)
            For Each Row As DataRow In Table.Rows
                AddLine(PlainFont, Table, Row.ItemArray.Select(Function(v) Convert.ToString(v)).ToArray)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Draws the page as an image and prints that: Mono's printer graphics place text at the wrong
    ''' scale (and print none drawn into a rectangle), while images come out right.
    ''' </summary>
    Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Using Page = PageImage(e.PageBounds.Size, e.MarginBounds)
            e.Graphics.DrawImage(Page, e.PageBounds)
        End Using
        e.HasMorePages = MorePages
    End Sub

    Friend ReadOnly Property MorePages As Boolean
        Get
            Return Index < Lines.Count
        End Get
    End Property

    ''' <summary>The next page on a 200 dpi bitmap of PageSize, its lines within Bounds (hundredths of an inch).</summary>
    Friend Function PageImage(PageSize As Size, Bounds As Rectangle) As Bitmap
        Dim Page As New Bitmap(PageSize.Width * 2, PageSize.Height * 2)
        Page.SetResolution(200, 200)
        Using G = Graphics.FromImage(Page)
            G.Clear(Color.White)
            G.PageUnit = GraphicsUnit.Pixel
            G.ScaleTransform(2, 2)
            DrawPage(G, Bounds)
        End Using
        Return Page
    End Function

    ''' <summary>Draws the lines that fit in Bounds (hundredths of an inch) from Index on.</summary>
    Private Sub DrawPage(G As Graphics, Bounds As Rectangle)
        If Widths Is Nothing Then
            Widths = New Dictionary(Of DataTable, Single())
            For Each Group In Lines.Where(Function(l) l.Table IsNot Nothing).GroupBy(Function(l) l.Table)
                Dim Sizes(Group.Key.Columns.Count - 1) As Single
                For Each Line In Group
                    For i = 0 To Sizes.Length - 1
                        Sizes(i) = Math.Max(Sizes(i), G.MeasureString(Line.Cells(i), Line.Font).Width + 8)
                    Next
                Next
                Dim Scale As Single = Math.Min(1, Bounds.Width / Math.Max(1, Sizes.Sum()))
                Widths(Group.Key) = Sizes.Select(Function(w) w * Scale).ToArray
            Next
        End If
        Dim Format As New StringFormat(StringFormatFlags.NoWrap) With {.Trimming = StringTrimming.EllipsisCharacter}
        Dim Y As Single = Bounds.Top
        While Index < Lines.Count
            Dim Line = Lines(Index)
            Dim Height As Single = Line.Font.GetHeight(G) + 2
            If Y + Height > Bounds.Bottom AndAlso Y > Bounds.Top Then Exit While
            Dim X As Single = Bounds.Left
            For i = 0 To Line.Cells.Length - 1
                Dim Width As Single = If(Line.Table Is Nothing, Bounds.Width, Widths(Line.Table)(i))
                G.DrawString(Line.Cells(i), Line.Font, Brushes.Black, New RectangleF(X, Y, Width, Height), Format)
                X += Width
            Next
            Y += Height
            Index += 1
        End While
    End Sub
End Class
