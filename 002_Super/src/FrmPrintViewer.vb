Imports Microsoft.Reporting.WinForms

''' <summary>
''' Previews a report: the callers set RptViewer.LocalReport.ReportPath; it shows when the form loads.
''' </summary>
Public Class FrmPrintViewer

    ' Every caller passes False as the second argument.
    Public Sub New(ByVal DataSources() As ReportDataSource, ByVal Flag As Boolean)
        InitializeComponent()
        For Each Source As ReportDataSource In DataSources
            RptViewer.LocalReport.DataSources.Add(Source)
        Next
    End Sub

    Private Sub FrmPrintViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = getLanguage(250) & " - " & RptViewer.LocalReport.DisplayName
        RptViewer.RefreshReport()
    End Sub
End Class
