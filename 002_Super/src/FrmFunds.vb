' Shows fund balances per currency for one branch in a grid, and can print what the grid shows.
' Preview runs the P_Generate_AccFunds stored procedure on a worker thread and builds the grid
' through Invoke calls. Each currency's account rows are followed by a thin colored separator, a
' bold currency total row and a blank row, and the grid ends with one grand-total row. Loading the
' form sets up labels and fills the combos, using IsLoading so the branch combo does not refill
' currencies too early, then previews once. Printing reads the grid back into a DataTable,
' skipping separator rows, and sends it to a local report.
Imports System.Data.SqlClient
Imports System.Threading
Imports Microsoft.Reporting.WinForms

Public Class FrmFunds
    ''' <summary>
    ''' Set by the constructor; BtnPrint_Click reads its Print flag before building the report.
    ''' </summary>
    Dim Permission As ClsPermission
    Public Sub New(Perm As ClsPermission)
        InitializeComponent()
        Permission = Perm
    End Sub
    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        ' If the check fails the method leaves silently, and the grid keeps its previous contents.
        If Not ModFunction.CheckActiveAndCountEntries() Then Exit Sub

        ' The loop below treats the first result table as one row per currency with totals. It
        ' treats an optional second table as account rows that carry a Currency_ID.
        Dim cmdCurrencies = New SqlCommand("P_Generate_AccFunds", ClsDb.Connect)
        cmdCurrencies.CommandType = CommandType.StoredProcedure
        ' Allows up to 300 seconds. A timeout raises inside Fill on the worker thread and is
        ' handled by its Catch.
        cmdCurrencies.CommandTimeout = 300
        cmdCurrencies.Parameters.AddWithValue("@Branch_ID", CmbBranch.SelectedValue)
        cmdCurrencies.Parameters.AddWithValue("@Teller_ID", 0)
        cmdCurrencies.Parameters.AddWithValue("@User_Branch_ID", currentLoginBranchId)
        cmdCurrencies.Parameters.AddWithValue("@User_ID", currentLoginUserId)
        cmdCurrencies.Parameters.AddWithValue("@ShowBalancedAcc", IIf(ChkShowBalanced.Checked, 1, 0))
        cmdCurrencies.Parameters.AddWithValue("@Currency_ID", CmbAdjustingCurrency.SelectedValue)
        ' When the From date is unchecked, the literal string "1/1/1" is sent as a fixed early
        ' bound instead of the picker value.
        cmdCurrencies.Parameters.AddWithValue("@FromDate", IIf(DtpFromDate.Checked, DtpFromDate.Value, "1/1/1"))
        ' Sent as an invariant yyyy/MM/dd string, so the time part is dropped and the client
        ' culture cannot change the digit order.
        cmdCurrencies.Parameters.AddWithValue("@ToDate", DtpToDate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture))
        cmdCurrencies.Parameters.AddWithValue("@ShowPreBalance", IIf(ChkShowPreviousBalance.Checked, 1, 0))

        Dim tblCurrencies = New DataSet
        Dim drpAcccurrencies = New SqlDataAdapter(cmdCurrencies)
        ' On success the worker removes the control keyed waitPanal. On failure it only relabels a
        ' waitTitle control, so the wait display stays up with the error text.
        ModFunction.setWaitForm(Me)
        ' Fill and the row building run off the UI thread, and each grid change is marshalled with
        ' Invoke. Invoke is synchronous, so the shared tmpRowIndex is written and read inside one
        ' call at a time.
        Dim t1 = New Thread(Sub()
                                Try
                                    Dim tmpRowIndex As Integer
                                    ' Fills table 0 and, when the procedure returns it, table 1 of
                                    ' the DataSet.
                                    drpAcccurrencies.Fill(tblCurrencies)
                                    DgvCurrencies.Invoke(Sub()
                                                             ' Clears old results and adds one blank leading row;
                                                             ' this row is exported to the report as an empty
                                                             ' line.
                                                             DgvCurrencies.Rows.Clear()
                                                             DgvCurrencies.Rows.Add()
                                                         End Sub)

                                    For Each rowCols As DataRow In tblCurrencies.Tables(0).Rows
                                        '-----------------------------Accounts for Currencies
                                        If tblCurrencies.Tables.Count > 1 AndAlso tblCurrencies.Tables(1).Select("Currency_ID = " & rowCols("Currency_ID")).Length > 0 Then
                                            ' The filter text is built from the currency row, for
                                            ' example "Currency_ID = 3". A currency with no
                                            ' matching accounts gets only its separator, total and
                                            ' blank rows.
                                            Dim rowsRows = tblCurrencies.Tables(1).Select("Currency_ID = " & rowCols("Currency_ID"))
                                            For i As Integer = 0 To rowsRows.Length - 1
                                                ' Copied to a per-iteration local, so the Invoke
                                                ' lambda reads this account's row.
                                                Dim rowAcc = rowsRows(i)
                                                DgvCurrencies.Invoke(Sub()
                                                                         tmpRowIndex = DgvCurrencies.Rows.Add()
                                                                         ' Shows the serial number, then a space, then the
                                                                         ' account name in one cell.
                                                                         DgvCurrencies.Rows(tmpRowIndex).Cells("ColAccount").Value = rowAcc("Acc_Serial_No") & " " & rowAcc("Acc_Name")
                                                                         DgvCurrencies.Rows(tmpRowIndex).Cells(ColPreBalance.Name).Value = rowAcc("PreBalance")
                                                                         DgvCurrencies.Rows(tmpRowIndex).Cells("ColSumDebit").Value = rowAcc("SumDebit")
                                                                         DgvCurrencies.Rows(tmpRowIndex).Cells("ColSumCredit").Value = rowAcc("SumCredit")
                                                                         DgvCurrencies.Rows(tmpRowIndex).Cells("ColBalance").Value = rowAcc("Balance")
                                                                         DgvCurrencies.Rows(tmpRowIndex).Cells("ColExchangeBalance").Value = rowAcc("ExchangeBalance")
                                                                     End Sub)
                                            Next i
                                        End If
                                        '-----------------------------End Accounts
                                        DgvCurrencies.Invoke(Sub()
                                                                 ' The currency block comes after its accounts. For
                                                                 ' example, a currency with two accounts yields two
                                                                 ' account rows, a separator, the total row and a
                                                                 ' blank row, five rows in all.
                                                                 tmpRowIndex = DgvCurrencies.Rows.Add()
                                                                 ' MinimumHeight is lowered first, because a row
                                                                 ' cannot be made shorter than its minimum height.
                                                                 ' The 2-pixel height is also how BtnPrint_Click
                                                                 ' recognises separator rows.
                                                                 DgvCurrencies.Rows(tmpRowIndex).MinimumHeight = 2
                                                                 DgvCurrencies.Rows(tmpRowIndex).Height = 2
                                                                 DgvCurrencies.Rows(tmpRowIndex).DefaultCellStyle.BackColor = ModValues.colorBlue
                                                                 DgvCurrencies.Rows(tmpRowIndex).DefaultCellStyle.SelectionBackColor = ModValues.colorBlue
                                                                 '-----------------------------Header Currency Row
                                                                 tmpRowIndex = DgvCurrencies.Rows.Add()
                                                                 DgvCurrencies.Rows(tmpRowIndex).DefaultCellStyle.Font = New Font(Me.Font, FontStyle.Bold)
                                                                 DgvCurrencies.Rows(tmpRowIndex).DefaultCellStyle.BackColor = ModValues.colorAzure
                                                                 DgvCurrencies.Rows(tmpRowIndex).DefaultCellStyle.SelectionBackColor = ModValues.colorAzure
                                                                 ' The getLanguage(137) text is followed by the
                                                                 ' currency name in parentheses, for example "…
                                                                 ' (USD)".
                                                                 DgvCurrencies.Rows(tmpRowIndex).Cells("ColAccount").Value = getLanguage(137) & " (" & rowCols("currency_name") & ")"
                                                                 DgvCurrencies.Rows(tmpRowIndex).Cells(ColPreBalance.Name).Value = rowCols("PreBalance")
                                                                 DgvCurrencies.Rows(tmpRowIndex).Cells("ColSumDebit").Value = rowCols("SumDebit")
                                                                 DgvCurrencies.Rows(tmpRowIndex).Cells("ColSumCredit").Value = rowCols("SumCredit")
                                                                 DgvCurrencies.Rows(tmpRowIndex).Cells("ColBalance").Value = rowCols("Balance")
                                                                 DgvCurrencies.Rows(tmpRowIndex).Cells("ColExchangeBalance").Value = rowCols("ExchangeBalance")
                                                                 ' Blank spacer row with no account text; printing
                                                                 ' turns it into an empty report line.
                                                                 DgvCurrencies.Rows.Add()
                                                             End Sub)

                                    Next
                                    'Last Summation Balance

                                    Dim sumBalances As Double
                                    ' Compute over zero rows yields DBNull, which cannot be
                                    ' assigned to a Double; this guard uses 0 in that case.
                                    If tblCurrencies.Tables(0).Rows.Count > 0 Then
                                        ' Sums ExchangeBalance only over the currency rows of
                                        ' table 0; account rows are not added again.
                                        sumBalances = tblCurrencies.Tables(0).Compute("Sum(ExchangeBalance)", Nothing)
                                    Else
                                        sumBalances = 0
                                    End If
                                    Me.Invoke(Sub()
                                                  tmpRowIndex = DgvCurrencies.Rows.Add()
                                                  DgvCurrencies.Rows(tmpRowIndex).MinimumHeight = 2
                                                  DgvCurrencies.Rows(tmpRowIndex).Height = 2
                                                  DgvCurrencies.Rows(tmpRowIndex).DefaultCellStyle.BackColor = ModValues.colorBlue
                                                  '-----------------------------Currency Result row
                                                  tmpRowIndex = DgvCurrencies.Rows.Add()
                                                  DgvCurrencies.Rows(tmpRowIndex).DefaultCellStyle.Font = New Font(Font, FontStyle.Bold)
                                                  ' A positive total is colored red and labelled with
                                                  ' text 55, which is the Credit header text. Zero or
                                                  ' negative is colored green and labelled with text
                                                  ' 54, the Debit header text. For example, totals of
                                                  ' 150 and -200 give -50, so the row is green and
                                                  ' labelled 54.
                                                  DgvCurrencies.Rows(tmpRowIndex).DefaultCellStyle.BackColor = IIf(sumBalances > 0, ModValues.colorRed, ModValues.colorGreen)
                                                  DgvCurrencies.Rows(tmpRowIndex).DefaultCellStyle.SelectionBackColor = IIf(sumBalances > 0, ModValues.colorRed, ModValues.colorGreen)
                                                  DgvCurrencies.Rows(tmpRowIndex).DefaultCellStyle.ForeColor = Color.White
                                                  DgvCurrencies.Rows(tmpRowIndex).DefaultCellStyle.SelectionForeColor = Color.White
                                                  DgvCurrencies.Rows(tmpRowIndex).Cells("ColAccount").Value = ModValues.getLanguage(137)
                                                  DgvCurrencies.Rows(tmpRowIndex).Cells("ColBalance").Value = IIf(sumBalances > 0, ModValues.getLanguage(55), ModValues.getLanguage(54))
                                                  ' Stored as an already-formatted string of the
                                                  ' absolute value, so in the example above it shows
                                                  ' 50. The sign is carried only by the label and the
                                                  ' color.
                                                  DgvCurrencies.Rows(tmpRowIndex).Cells("ColExchangeBalance").Value = Format(Math.Abs(sumBalances), ModFunction.getFormatNumber(False))
                                                  '-----------------------------
                                                  Dim cntHeight As Integer = DgvCurrencies.ColumnHeadersHeight
                                                  ' Adds up the header height and every row height,
                                                  ' then sizes the grid and the form to fit all rows
                                                  ' without an inner scroll.
                                                  For Each row As DataGridViewRow In DgvCurrencies.Rows
                                                      cntHeight += row.Height
                                                  Next
                                                  DgvCurrencies.Height = cntHeight + 25
                                                  Me.Height = DgvCurrencies.Top + DgvCurrencies.Height + 50
                                              End Sub)
                                    Me.Invoke(Sub() Me.Controls.RemoveByKey("waitPanal"))
                                Catch ex As Exception
                                    ' Any error while filling or building the grid lands here, and
                                    ' the wait title is replaced with text 1009 in red. The inner
                                    ' Catch absorbs the InvalidOperationException that Invoke
                                    ' raises when the form's handle no longer exists, for example
                                    ' after the form was closed mid-load.
                                    Try
                                    Me.Invoke(Sub()
                                                  If Me.Controls.Find("waitTitle", True).Length > 0 Then
                                                      Me.Controls.Find("waitTitle", True)(0).Text = ModValues.getLanguage(1009)
                                                      Me.Controls.Find("waitTitle", True)(0).ForeColor = ModValues.colorRed
                                                  End If
                                              End Sub)
                                    Catch ex2 As InvalidOperationException
                                    End Try
                                End Try
                            End Sub)
        ' The handler returns at once; the grid fills in while the form stays responsive.
        t1.Start()
    End Sub
    Private Sub Funds_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ModFunction.normalFormWindowState()
    End Sub
    Private Sub Funds_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyClass.FormClosing
        ' Disposes the form as part of closing, releasing its controls.
        Me.Dispose()
    End Sub
    Private Sub Funds_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form only after the user answers Yes to the confirmation.
            If ModFunction.MessageQuestionCloseWindows() = MsgBoxResult.Yes Then
                Me.Dispose()
            End If
        End If
    End Sub
    Private Sub Funds_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(701)

        Label4.Text = getLanguage(225) '"Branch"
        Label2.Text = getLanguage(312) '"Adjusting Currency"

        Label1.Text = getLanguage(73)
        Label3.Text = getLanguage(74)

        BtnPreview.Text = getLanguage(67) '"&Preview"
        BtnPrint.Text = getLanguage(250) '"&Print"

        ChkShowBalanced.Text = getLanguage(91) '"Show Balanced Accounts"
        ChkShowPreviousBalance.Text = getLanguage(81) '"Show Previous Balance"

        ColAccount.HeaderText = getLanguage(47) '"Accounts"
        ColPreBalance.HeaderText = getLanguage(1010) '"Pre Balance"
        ColSumDebit.HeaderText = getLanguage(54) '"Debit"
        ColSumCredit.HeaderText = getLanguage(55) '"Credit"
        ColBalance.HeaderText = getLanguage(82) '"Balance"
        ColExchangeBalance.HeaderText = getLanguage(545) '"Exchange Balance"
        ColPreBalance.DefaultCellStyle.Format = ModFunction.getFormatNumber(False)
        ColSumDebit.DefaultCellStyle.Format = ModFunction.getFormatNumber(False)
        ColSumCredit.DefaultCellStyle.Format = ModFunction.getFormatNumber(False)
        ColBalance.DefaultCellStyle.Format = ModFunction.getFormatNumber(False)
        ColExchangeBalance.DefaultCellStyle.Format = ModFunction.getFormatNumber(False)

        setFormatDateTimePicker(DtpFromDate, False)
        ' Defaults the start to the first day of the current month but leaves it unchecked, so
        ' preview ignores it until the user ticks it.
        DtpFromDate.Value = New Date(Date.Now.Year, Date.Now.Month, 1)
        DtpFromDate.Checked = False
        setFormatDateTimePicker(DtpToDate, False)

        ' FillCombo and the SelectedValue assignment can both raise SelectedIndexChanged.
        ' IsLoading makes those calls do nothing, and the explicit call afterwards fills the
        ' currencies once for the final branch.
        IsLoading = True
        ' The branch list comes from F_LoadUser_Branches called with the current user id and 1007.
        FillCombo(CmbBranch, "F_LoadUser_Branches(" & currentLoginUserId & ", 1007)", "Branch_Name", "Branch_ID", getLanguage(461), 0, "", "")
        CmbBranch.SelectedValue = currentLoginBranchId
        IsLoading = False
        CmbBranch_SelectedIndexChanged(Nothing, Nothing)

        BtnPrint.Image = Image.FromFile(Application.StartupPath & "/img/Print.png")
        ' Runs a first preview with the default filters as soon as the form loads.
        BtnPreview_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Read by CmbBranch_SelectedIndexChanged; it is True only while Funds_Load fills the branch
    ''' combo.
    ''' </summary>
    Dim IsLoading As Boolean = False
    Private Sub CmbBranch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBranch.SelectedIndexChanged
        If IsLoading Then Exit Sub
        ' Val gives 0 for a missing or non-numeric value. Any value of zero or below therefore
        ' lists all currencies from Tb_Currencies ordered by id. A positive branch lists only that
        ' branch's currencies, ordered by Currecny_Order.
        If Val(CmbBranch.SelectedValue) > 0 Then
            FillCombo(CmbAdjustingCurrency, "Viw_Branch_Currencies", "currency_name", "Currecny_ID", "", 0, "Branch_ID=" & Val(CmbBranch.SelectedValue), "Currecny_Order")
        Else
            FillCombo(CmbAdjustingCurrency, "Tb_Currencies", "currency_name", "id", "", 0, "", "id")
        End If
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        If Not CheckActiveAndCountEntries() Then Exit Sub
        ' Printing needs both the active check and the Print permission; if permission is denied,
        ' message 364 is shown and nothing is built.
        If Not Permission.Print Then
            MsgBox(getLanguage(364), vbExclamation + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If

        Dim dt As New DataTable
        dt.Columns.Add("AccountName")
        dt.Columns.Add("PreBalance", GetType(Double))
        dt.Columns.Add("SumDebit", GetType(Double))
        dt.Columns.Add("SumCredit", GetType(Double))
        dt.Columns.Add("Balance", GetType(Double))
        dt.Columns.Add("ExchangeBalance", GetType(Double))
        dt.Columns.Add("Color", GetType(String))

        For Each row As DataGridViewRow In DgvCurrencies.Rows
            ' Skips the 2-pixel separator rows. Every other grid row, blank ones included, becomes
            ' a DataRow, so the report keeps the grid's order and spacing.
            If row.Height <= 2 Then Continue For

            Dim nr As DataRow = dt.NewRow
            ' Rows without account text, meaning the leading row and each spacer row, are still
            ' added but with every field DBNull.
            If row.Cells(ColAccount.Name).Value IsNot Nothing Then
                nr("AccountName") = row.Cells(ColAccount.Name).Value
                ' Each numeric cell passes through getNumber before it goes into a Double column.
                ' The grand total's ExchangeBalance cell holds a formatted string at this point.
                nr("PreBalance") = getNumber(row.Cells(ColPreBalance.Name).Value)
                nr("SumDebit") = getNumber(row.Cells(ColSumDebit.Name).Value)
                nr("SumCredit") = getNumber(row.Cells(ColSumCredit.Name).Value)
                nr("Balance") = getNumber(row.Cells(ColBalance.Name).Value)
                nr("ExchangeBalance") = getNumber(row.Cells(ColExchangeBalance.Name).Value)
                Dim frcolor = row.DefaultCellStyle.BackColor
                ' Turns the row's back color into #RRGGBB, for example R=255, G=0, B=0 gives
                ' "#FF0000". Account rows with no row-level back color have zero components and
                ' give "#000000".
                Dim stringColor As String = String.Format("#{0:X2}{1:X2}{2:X2}", frcolor.R, frcolor.G, frcolor.B)
                nr("Color") = stringColor
            End If
            dt.Rows.Add(nr)
        Next

        Dim datasourceReport As ReportDataSource = New ReportDataSource("DataSet1", dt)
        ' A VB bound of 4 declares five elements, indexes 0 to 4, one for each parameter below.
        Dim arrParameters(4) As ReportParameter
        arrParameters(0) = New ReportParameter("ReportTitle", getLanguage(701) & " - " & CmbBranch.Text)
        arrParameters(1) = New ReportParameter("FormatNumber", getFormatNumber(False))
        arrParameters(2) = New ReportParameter("FormatDate", ClsSetting.DateFormat)
        ' Sends an empty string when the From date is unchecked, matching the open start used by
        ' the preview.
        arrParameters(3) = New ReportParameter("FromDate", IIf(DtpFromDate.Checked, DtpFromDate.Value.ToString(ClsSetting.DateFormat), "").ToString)
        arrParameters(4) = New ReportParameter("ToDate", DtpToDate.Value.ToString(ClsSetting.DateFormat))
        ' The path returned for RptFunds.rdlc under the report folder becomes the viewer's
        ' ReportPath below.
        Dim rptPath = ClsReport.CreateReportWithFormat("RptFunds.rdlc", Application.StartupPath & "\report\", arrParameters, Nothing)
        Dim frmShow As FrmPrintViewer = New FrmPrintViewer({datasourceReport}, False)
        frmShow.RptViewer.LocalReport.ReportPath = rptPath
        frmShow.RptViewer.RefreshReport()
        frmShow.Show()
        ' Clearing the local does not close the viewer; Show is modeless, so the report window
        ' stays open on its own.
        frmShow = Nothing
    End Sub

End Class
