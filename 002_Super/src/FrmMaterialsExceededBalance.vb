' Lists materials whose stock balance is below their minimum or above their maximum, for one store
' or all of them, and prints that list as a local report. Display runs a stored procedure on a
' background thread, binds its first result table to the grid and removes the wait panel. It also
' records the store name and the chosen option's caption. Print reads the table bound to the grid
' and those recorded captions, so it prints nothing until a display has put rows in the grid.
Imports System.Threading
Imports Microsoft.Reporting.WinForms
Public Class FrmMaterialsExceededBalance
    ''' <summary>
    ''' Set from the constructor argument; only its Print flag is read, to gate printing.
    ''' </summary>
    Dim Permission As ClsPermission
    ''' <summary>
    ''' Caption of the chosen option, recorded when Display is pressed, so the printed title matches
    ''' the query even if the option changes later.
    ''' </summary>
    Dim MaterialTitle As String
    ''' <summary>
    ''' Store combo text recorded at Display time, for the same reason as the title.
    ''' </summary>
    Dim MaterialStore As String
    Public Sub New(ByVal Perm As ClsPermission)
        ' This call is required by the designer.
        InitializeComponent()
        Permission = Perm
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Pressing Enter on either option button moves focus forward as Tab would; marking the key
    ''' handled stops further processing of the Enter key.
    ''' </summary>
    Private Sub Enter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles OptHigher.KeyPress, OptLess.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub


    Private Sub FrmMaterialsExceededBalance_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub FrmMaterialsExceededBalance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form only after the user confirms with Yes.
        If e.KeyCode = Keys.Escape Then
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub FrmMaterialsExceededBalance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Forms.FrmMain.Icon
        Me.Text = getLanguage(lang.MaterialsExceededBalance)
        '-----------------------------------------------------------------------------------------
        Label1.Text = getLanguage(lang.Braunch)
        OptLess.Text = getLanguage(lang.MaterialLessMin)
        OptHigher.Text = getLanguage(lang.MaterialExceededMax)
        '-----------------------------------------------------------------------------------------
        ColMaterialNo.HeaderText = getLanguage(lang.MaterialNo)
        ColMaterial.HeaderText = getLanguage(lang.Material)
        ColMaterialUnit1.HeaderText = getLanguage(lang.Unit1)
        ColBalanceUnit1.HeaderText = getLanguage(lang.Balance)
        ColMaterialUnit2.HeaderText = getLanguage(lang.Unit2)
        ColBalanceUnit2.HeaderText = getLanguage(lang.Balance)
        ColMaterialUnit3.HeaderText = getLanguage(lang.Unit3)
        ColBalanceUnit3.HeaderText = getLanguage(lang.Balance)
        ColMin.HeaderText = getLanguage(lang.Minimum)
        ColMax.HeaderText = getLanguage(lang.Maximum)
        '-----------------------------------------------------------------------------------------
        BtnDisplay.Text = getLanguage(lang.Display)
        BtnPrint.Text = getLanguage(lang.Print)
        '-----------------------------------------------------------------------------------------
        FillCombo(CmbStore, "Tb_Store", "StoreName", "Id", getLanguage(lang.AllStores), 0, "", "")
        '-----------------------------------------------------------------------------------------
        DgvDetails.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()
    End Sub

    Private Sub BtnDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDisplay.Click
        ' The query is built and started only when this check returns true; otherwise the click
        ' does nothing.
        If CheckActiveAndCountEntries() Then
            Dim cmd As New SqlClient.SqlCommand("P_Generate_ExceededBalance", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' Both option states are sent as booleans, and the procedure decides from them which
            ' list to return.
            cmd.Parameters.AddWithValue("@StoreId", CmbStore.SelectedValue)
            cmd.Parameters.AddWithValue("@Less", OptLess.Checked)
            cmd.Parameters.AddWithValue("@Greater", OptHigher.Checked)
            ' Allows up to 600 seconds (ten minutes) for the query; the UI stays responsive
            ' because the fill runs off the UI thread.
            cmd.CommandTimeout = 600
            Dim ds As New DataSet
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            setWaitForm(Me)
            ' Both captions are read here on the UI thread before the worker starts, so the worker
            ' never reads controls directly.
            MaterialStore = CmbStore.Text
            MaterialTitle = IIf(OptLess.Checked, OptLess.Text, OptHigher.Text)
            Dim thr As New Thread(New ThreadStart(Sub()
                                                      Try
                                                      ' Runs on the worker thread. Every later touch of a
                                                      ' control goes through Invoke, because WinForms
                                                      ' controls must be used only from the thread that
                                                      ' created them.
                                                      da.Fill(ds)
                                                      DgvDetails.Invoke(Sub()
                                                                            DgvDetails.DataSource = ds.Tables(0)
                                                                        End Sub)
                                                      Me.Invoke(Sub()
                                                                    ' Removes the control keyed "waitPanal" only after
                                                                    ' the grid is bound; on failure it is left in place
                                                                    ' to show the error.
                                                                    Me.Controls.RemoveByKey("waitPanal")
                                                                End Sub)
                                                      Catch ex As Exception
                                                      ' On failure the wait panel stays and its title shows
                                                      ' message 1009 in red.
                                                      Try
                                                      Me.Invoke(Sub()
                                                                    ' Find searches nested controls too, so the title is
                                                                    ' found inside the wait panel; the
                                                                    ' InvalidOperationException catch covers an Invoke
                                                                    ' made after the form's handle is gone.
                                                                    If Me.Controls.Find("waitTitle", True).Length > 0 Then
                                                                        Me.Controls.Find("waitTitle", True)(0).Text = getLanguage(1009)
                                                                        Me.Controls.Find("waitTitle", True)(0).ForeColor = colorRed
                                                                    End If
                                                                End Sub)
                                                      Catch ex2 As InvalidOperationException
                                                      End Try
                                                      End Try
                                                  End Sub))
            ' The click handler returns at once, and the grid is filled later by the worker.
            thr.Start()
        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If Permission.Print = False Then
            MsgBox(getLanguage(lang.YouCannotPrint), MsgBoxStyle.Exclamation + msgBoxAlignment, getLanguage(lang.PermissionError))
        Else
            ' The cast relies on Display having bound a DataTable; an unbound or empty grid ends
            ' Print silently.
            If DgvDetails.DataSource Is Nothing OrElse CType(DgvDetails.DataSource, DataTable).Rows.Count = 0 Then Exit Sub
            '-------------------------------------------------------------------------------------------
            Dim Rsc As New ReportDataSource("DataSet1", CType(DgvDetails.DataSource, DataTable))
            ' An upper bound of 6 declares seven slots, indices 0 to 6, one for each parameter
            ' below.
            Dim Rpt(6) As ReportParameter
            Rpt(0) = New ReportParameter("ReportTitle", Me.Text)
            Rpt(1) = New ReportParameter("FormatNumber", ModFunction.getFormatNumber(False))
            Rpt(2) = New ReportParameter("FormatDate", DateFormat)
            Rpt(3) = New ReportParameter("FormatTime", TimeFormat)
            Rpt(4) = New ReportParameter("User", currentLoginUserName)
            Rpt(5) = New ReportParameter("MaterialStore", MaterialStore)
            Rpt(6) = New ReportParameter("MaterialTitle", MaterialTitle)
            '-------------------------------------------------------------------------------------------
            Dim Path As String = CreateReportWithFormat("RptMaterialsExceededBalance.rdlc", Application.StartupPath & "\report\", Rpt, Nothing)
            '-------------------------------------------------------------------------------------------
            Dim printReport As New FrmPrintViewer({Rsc}, False)
            ' Points the viewer at the report file that CreateReportWithFormat generated from the
            ' template and parameters.
            printReport.RptViewer.LocalReport.ReportPath = Path
            printReport.RptViewer.RefreshReport()
            ' When the local-printer option is set, the preview window is shown. Otherwise the
            ' report goes straight to PrinterName and the unused viewer is disposed.
            If GetOptionScalar(OptionRow.LocalPrinter) Then
                printReport.Show()
            Else
                ClsReport.PrintReport(printReport.RptViewer.LocalReport, PrinterName)
                printReport.Dispose()
            End If
            printReport = Nothing
            '-------------------------------------------------------------------------------------------
        End If
    End Sub

   
End Class
