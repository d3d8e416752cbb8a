' Stands in for Microsoft.Reporting.WinForms' ReportViewer: RefreshReport shows the local report's
' name, its parameters and, one tab each, the rows of its data sources and the images its definition
' embeds (such as a QR code); its Print button (PrintDialog) prints the name, parameters and rows.

Public Class ReportViewer
    Inherits UserControl

    Private ReadOnly ToolBar As New ToolStrip
    Private ReadOnly LblName As New Label With {.Dock = DockStyle.Top, .Height = 28, .TextAlign = ContentAlignment.MiddleLeft}
    Private ReadOnly LstParameters As New ListView With {.Dock = DockStyle.Top, .Height = 110, .View = View.Details, .FullRowSelect = True}
    Private ReadOnly TabDataSources As New TabControl With {.Dock = DockStyle.Fill}

    Public ReadOnly Property LocalReport As New LocalReport

    Public Sub New()
        LblName.Font = New Font(Font.FontFamily, 12, FontStyle.Bold)
        LstParameters.Columns.Add("Parameter", 150)
        LstParameters.Columns.Add("Value", 400)
        ToolBar.Items.Add("Print", Nothing, Sub() PrintDialog())
        Controls.Add(TabDataSources)
        Controls.Add(LstParameters)
        Controls.Add(LblName)
        Controls.Add(ToolBar)
    End Sub

    ''' <summary>
    ''' Fills the controls at once on the calling thread, whereas the real viewer processes the
    ''' report in the background and raises RenderingComplete when it is done.
    ''' </summary>
    Public Sub RefreshReport()
        LblName.Text = LocalReport.DisplayName
        LstParameters.Items.Clear()
        For Each Parameter In LocalReport.GetParameters()
            LstParameters.Items.Add(New ListViewItem({Parameter.Name, String.Join(", ", Parameter.Values)}))
        Next
        For Each Page In TabDataSources.TabPages.Cast(Of TabPage).ToList
            Page.Dispose()
        Next
        For Each Source In LocalReport.DataSources
            Dim Page As New TabPage(Source.Name)
            Page.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .DataSource = Source.Value})
            TabDataSources.TabPages.Add(Page)
        Next
        If LocalReport.ReportPath = "" OrElse Not IO.File.Exists(LocalReport.ReportPath) Then Exit Sub
        Dim Definition As Xml.Linq.XDocument
        Using Stream = IO.File.OpenRead(LocalReport.ReportPath)
            Definition = Xml.Linq.XDocument.Load(Stream)
        End Using
        For Each Embedded In Definition.Descendants().Where(Function(x) x.Name.LocalName = "EmbeddedImage")
            Dim Data = Embedded.Elements().FirstOrDefault(Function(x) x.Name.LocalName = "ImageData")
            If Data Is Nothing Then Continue For
            Dim Page As New TabPage(CStr(Embedded.Attribute("Name")))
            Page.Controls.Add(New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.CenterImage,
                                                   .Image = Image.FromStream(New IO.MemoryStream(Convert.FromBase64String(Data.Value)))})
            TabDataSources.TabPages.Add(Page)
        Next
    End Sub

    ''' <summary>Asks for a printer and prints the report on it.</summary>
    Public Function PrintDialog() As DialogResult
        Using Document = LocalReport.CreatePrintDocument(), Dialog As New PrintDialog With {.Document = Document, .UseEXDialog = True}
            Dim Result = Dialog.ShowDialog(Me)
            If Result = DialogResult.OK Then Document.Print()
            Return Result
        End Using
    End Function
End Class
