' Shows a car inventory report. On load, the form puts translated captions on its controls, fills
' the gallery and currency combos, and names three grid columns after the car properties ordered 1
' to 3. Display runs the P_Generate_CarsInventory stored procedure on a background thread, binds
' the first result table to the grid, and writes the rounded-up sum of the Total column with its
' wording in the selected currency. The valuation checkbox is restored on load and saved on close
' under the same setting key. Clicking a card number opens that car's properties window inside the
' main window.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Threading
Imports Telerik.WinControls.UI
Imports Telerik.Data.Core
Public Class FrmCarsInventory
    ''' <summary>
    ''' InitializeComponent runs first so the designer controls exist before any other code touches
    ''' the form; the permission object is kept for the form's lifetime.
    ''' </summary>
    Public Sub New(ByVal Perm As ClsPermission)
        InitializeComponent()
        Me.Permission = Perm
    End Sub
    Private Permission As ClsPermission
    ''' <summary>
    ''' Filter captions are captured on the UI thread when Display is clicked; FromDate holds "**"
    ''' when the start date picker is unchecked.
    ''' </summary>
    Dim CarName, Gallery, Currency, FromDate, ToDate As String
    ''' <summary>
    ''' Enter in any filter input sends a Tab so focus moves to the next control, and marking the
    ''' key handled stops the Enter from reaching the control itself.
    ''' </summary>
    Private Sub Enter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCar.KeyPress, DtpFromDate.KeyPress, DtpToDate.KeyPress, CmbGallery.KeyPress, CmbCurrency.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Each time the form becomes active, focus returns to the car text box so the user can type a
    ''' filter straight away.
    ''' </summary>
    Private Sub FrmCarsInventory_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        TxtCar.Focus()
    End Sub
    Private Sub FrmCarsInventory_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The checkbox state is stored as "True" or "False" text, which Load reads back with
        ' Boolean.Parse.
        SaveSetting("SuperForAccounting", "CarsInventory", "ValuationByCurrentRate", ChkValuationByCurrentRate.Checked.ToString)
        Dispose()
    End Sub
    Private Sub FrmCarsInventory_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the window only after the user answers Yes to the shared confirmation
            ' prompt.
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then
                Close()
            End If
        End If
    End Sub

    Private Sub FrmCarsInventory_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(1014)
        Label2.Text = getLanguage(73)
        Label3.Text = getLanguage(74)
        Label4.Text = getLanguage(989)
        Label6.Text = getLanguage(312)
        Label1.Text = getLanguage(990)
        BtnDisplay.Text = getLanguage(67)
        BtnPrint.Text = getLanguage(250)
        ' The total label starts at zero, with the wording for zero in the currency the combo
        ' shows at this point.
        LblWrite.Text = getLanguage(137) & " = " & 0 & " " & getWords(0, CmbCurrency.Text)
        '>> Setting Columns Text
        ColGalleryName.HeaderText = getLanguage(989)
        ColCardNo.HeaderText = getLanguage(1003)
        ColCarNo.HeaderText = getLanguage(986)
        ColCarName.HeaderText = getLanguage(985)
        ColPurchaseDate.HeaderText = getLanguage(1073)
        ColPurchasePrice.HeaderText = getLanguage(1012)
        ColSumExpense.HeaderText = getLanguage(1013)
        ColTotal.HeaderText = getLanguage(137)
        '>> Fill Combo Of Galery
        FillCombo(CmbGallery, "Tb_Gallery", "GalleryName", "Id", getLanguage(1015), 0, "BranchId IN (SELECT Branch_ID FROM dbo.F_LoadUser_Branches(" & currentLoginUserId & ", 0))", "")
        '>> Fill Combo Of Currency
        FillCombo(CmbCurrency, "Viw_Branch_Currencies", "currency_name", "Currecny_ID", "", 0, "Branch_ID=" & Val(currentLoginBranchId), "Currecny_Order")
        '>> Sets the format
        ColPurchaseDate.DefaultCellStyle.Format = ClsSetting.DateFormat
        ColPurchasePrice.DefaultCellStyle.Format = getFormatNumber(False)
        ColSumExpense.DefaultCellStyle.Format = getFormatNumber(False)
        ColTotal.DefaultCellStyle.Format = getFormatNumber(False)
        '>> Property Columns Header Text
        Dim DtProperties As DataTable = GetDataTable("Tb_Car_Property", "PropertyOrder, PropertyName", "PropertyOrder IN (1, 2, 3)", "PropertyOrder")
        Column1.HeaderText = If(DtProperties.Rows.Count > 0, DtProperties(0)("PropertyName"), "")
        Column2.HeaderText = If(DtProperties.Rows.Count > 1, DtProperties(1)("PropertyName"), "")
        Column3.HeaderText = If(DtProperties.Rows.Count > 2, DtProperties(2)("PropertyName"), "")
        DgvDetails.Refresh()
        DgvDetails.Rows.Add()
        DgvDetails.Rows.Clear()
        '>> Set Format For DateTimePicker
        setFormatDateTimePicker(DtpFromDate, False)
        setFormatDateTimePicker(DtpToDate, False)
        DgvDetails.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()
        ChkValuationByCurrentRate.Text = getLanguage(1067)
        ' Restores the choice saved at closing; with no saved value the default "False" leaves it
        ' unchecked.
        ChkValuationByCurrentRate.Checked = Boolean.Parse(GetSetting("SuperForAccounting", "CarsInventory", "ValuationByCurrentRate", "False"))
    End Sub
    Private Sub BtnDisplay_Click(sender As Object, e As EventArgs) Handles BtnDisplay.Click
        ' Nothing is queried when CheckActiveAndCountEntries returns False.
        If CheckActiveAndCountEntries() = False Then
            Return
        End If
        '>>
        Dim dapSearch As SqlDataAdapter
        Dim Cmd As New SqlCommand("P_Generate_CarsInventory", Connect())
        Cmd.CommandType = CommandType.StoredProcedure
        ' When the start date is unchecked, the literal "1/1/1" is sent as the lower bound instead
        ' of the picker value.
        Cmd.Parameters.AddWithValue("@DateFrom", IIf(DtpFromDate.Checked, DtpFromDate.Value, "1/1/1"))
        Cmd.Parameters.AddWithValue("@DateTo", DtpToDate.Value)
        Cmd.Parameters.AddWithValue("@GalleryId", CmbGallery.SelectedValue)
        Cmd.Parameters.AddWithValue("@CurrencyId", CmbCurrency.SelectedValue)
        Cmd.Parameters.AddWithValue("@Car", TxtCar.Text.Trim())
        Cmd.Parameters.AddWithValue("@ViewBranchId", 0)
        Cmd.Parameters.AddWithValue("@BranchId", currentLoginBranchId)
        Cmd.Parameters.AddWithValue("@UserId", currentLoginUserId)
        ' The checkbox is passed to the procedure as an integer flag, 1 or 0.
        Cmd.Parameters.AddWithValue("@ValuationByCurrentRate", IIf(ChkValuationByCurrentRate.Checked, 1, 0))
        ' A 600-second timeout gives the report query up to ten minutes before it fails.
        Cmd.CommandTimeout = 600
        Dim ds As New DataSet
        dapSearch = New SqlDataAdapter(Cmd)
        ' Creat a thread that job is to fill ds with data and binding it in progress Bar
        setWaitForm(Me)
        CarName = "*" & TxtCar.Text & "*"
        Gallery = CmbGallery.Text
        Currency = CmbCurrency.Text
        FromDate = IIf(DtpFromDate.Checked, DtpFromDate.Value.Date, "**")
        ToDate = DtpToDate.Value.Date
        Dim ThreadFillDgv As System.Threading.Thread
        ' Fill runs off the UI thread so the form stays responsive, and every control update is
        ' sent back through Invoke because WinForms controls may only be changed from the thread
        ' that created them.
        ThreadFillDgv = New Threading.Thread(Sub()
                                                 Try

                                                     dapSearch.Fill(ds)
                                                     '>> Binding DataGridView
                                                     DgvDetails.Invoke(Sub()
                                                                           DgvDetails.DataSource = ds.Tables(0)
                                                                       End Sub)
                                                     ' The label is reset to zero before the new total is
                                                     ' computed, so an empty result does not leave the
                                                     ' previous run's total showing.
                                                     LblWrite.Invoke(Sub()
                                                                         LblWrite.Text = getLanguage(137) & " = " & 0 & " " & getWords(0, CmbCurrency.Text)
                                                                     End Sub)
                                                     '>> Write Total Amount
                                                     If ds.Tables(0).Rows.Count > 0 Then
                                                         Dim MyTotal As Double
                                                         Try
                                                             ' Sums Total over all rows and rounds up, so 1520.25
                                                             ' becomes 1521; if Compute throws, the total falls
                                                             ' back to 0.
                                                             MyTotal = Math.Ceiling(ds.Tables(0).Compute("SUM(Total)", ""))
                                                         Catch ex As Exception
                                                             MyTotal = 0
                                                         End Try

                                                         LblWrite.Invoke(Sub()
                                                                             LblWrite.Text = getLanguage(137) & " = " & Format(MyTotal, getFormatNumber(False)) & " " & getWords(getNumber(MyTotal), CmbCurrency.Text)
                                                                         End Sub)
                                                     End If
                                                     '>> Remove the panal
                                                     Invoke(Sub()
                                                                ' On success the control keyed "waitPanal" is
                                                                ' removed, which uncovers the bound grid.
                                                                Controls.RemoveByKey("waitPanal")
                                                            End Sub)
                                                 Catch ex As Exception
                                                     ' On failure the wait title shows an error caption
                                                     ' in red; the inner Try swallows the
                                                     ' InvalidOperationException that Invoke raises when
                                                     ' the form's handle no longer exists, for example
                                                     ' after the form is closed while the query runs.
                                                     Try
                                                     Invoke(Sub()
                                                                If Controls.Find("waitTitle", True).Length > 0 Then
                                                                    Controls.Find("waitTitle", True)(0).Text = getLanguage(1009)
                                                                    Controls.Find("waitTitle", True)(0).ForeColor = colorRed
                                                                End If
                                                            End Sub)
                                                     Catch ex2 As InvalidOperationException
                                                     End Try
                                                 End Try
                                             End Sub)
        ' Start returns immediately, so the click handler finishes while the query is still
        ' running.
        ThreadFillDgv.Start()

    End Sub

    Private Sub DgvDetails_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDetails.CellContentClick
        ' Header clicks report negative indices and are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
            Return
        End If
        If DgvDetails.Columns(e.ColumnIndex).Name = ColCardNo.Name Then
            ' Val turns an empty or non-numeric cell into 0, so only a positive card number opens
            ' the properties window.
            If Val(DgvDetails.Rows(e.RowIndex).Cells("ColCardNo").Value) > 0 Then
                '>> Display Car Card
                Dim FrmProperties As New FrmCarProperties(Val(DgvDetails.Rows(e.RowIndex).Cells("ColCardNo").Value))
                ' The properties window opens as an MDI child of the main form, alongside this
                ' report.
                FrmProperties.MdiParent = FrmMain
                FrmProperties.Show()
            End If
        End If
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click

    End Sub
End Class
