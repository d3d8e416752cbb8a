Imports System.Linq
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Reporting.WinForms

<TestFixture>
Public Class ClsReportTest
    <Test>
    Public Sub TheReportCopyCarriesTheParameterValuesToTheViewer()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "core_report_test")
        Directory.CreateDirectory(Folder)
        ' A minimal report definition in which ReportTitle defaults to Old and FromDate has no
        ' default.
        File.WriteAllText(Path.Combine(Folder, "RptTest.rdlc"),
            "<Report xmlns=""http://schemas.microsoft.com/sqlserver/reporting/2008/01/reportdefinition""><ReportParameters>" &
            "<ReportParameter Name=""ReportTitle""><DataType>String</DataType><DefaultValue><Values><Value>Old</Value></Values></DefaultValue><Prompt>Title</Prompt></ReportParameter>" &
            "<ReportParameter Name=""FromDate""><DataType>String</DataType><Prompt>From</Prompt></ReportParameter>" &
            "</ReportParameters></Report>")
        ' CreateReportWithFormat returns the path of a copy that carries the given values. User,
        ' which is not in the file, is listed by the viewer as well.
        Dim ReportPath As String = ClsReport.CreateReportWithFormat("RptTest.rdlc", Folder & Path.DirectorySeparatorChar,
                                                                   {New ReportParameter("ReportTitle", "Trial balance"), New ReportParameter("User", "admin")})
        Dim Table As New DataTable
        Table.Columns.Add("Account")
        Using Frm As New FrmPrintViewer({New ReportDataSource("DataSet1", Table)}, False)
            Dim Viewer As ReportViewer = Frm.Controls("RptViewer")
            Viewer.LocalReport.ReportPath = ReportPath
            Viewer.RefreshReport()
            Dim Values = Viewer.LocalReport.GetParameters().ToDictionary(Function(p) p.Name, Function(p) String.Join(",", p.Values))
            Assert.AreEqual("Trial balance", Values("ReportTitle"))
            ' FromDate, given no value, comes back as an empty string.
            Assert.AreEqual("", Values("FromDate"))
            Assert.AreEqual("admin", Values("User"))
            Assert.AreEqual("DataSet1", Viewer.LocalReport.DataSources(0).Name)
        End Using
        ' The source file keeps its Old default, so only the copy carries the new values.
        StringAssert.Contains("Old", File.ReadAllText(Path.Combine(Folder, "RptTest.rdlc")))
        ' Both the folder and the returned copy are removed afterwards.
        Directory.Delete(Folder, True)
        File.Delete(ReportPath)
    End Sub
End Class
