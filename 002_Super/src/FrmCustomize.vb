''' <summary>
''' Edits application-wide settings held in ClsSetting: number, date and time formats, colours,
''' printers, balance-barcode field positions, sales-invoice copies and an ordered list of toolbar
''' functions. On Load the form localises its captions through getLanguage, copies each setting into
''' its control, and builds the toolbar choice list by walking FrmMain's menu. Change handlers keep
''' sample labels and colour swatches up to date while the user edits. OK writes every control back
''' to ClsSetting, writes the toolbar list to Toolsbar.xml, calls ClsSetting.Save and then asks
''' FrmMain to rebuild its toolbar; Cancel or Escape disposes the form without saving.
''' </summary>
Public Class FrmCustomize
    Private Sub FrmCustomize_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        normalFormWindowState()
    End Sub

    Private Sub FrmCustomize_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Disposing closes the form and drops any unsaved edits, the same as Cancel.
        If e.KeyCode = Keys.Escape Then Dispose()
    End Sub

    Private Sub FrmCustomize_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = FrmMain.Icon
        Text = getLanguage(442)
        GroupBox1.Text = getLanguage(443)
        Label1.Text = getLanguage(444)
        Label4.Text = getLanguage(444) & " (" & getLanguage(562) & " - " & getLanguage(410) & ")"
        Label2.Text = getLanguage(132)
        Label3.Text = getLanguage(445)
        ChkDigitGrouping.Text = getLanguage(446)
        GroupBox2.Text = getLanguage(447)
        GroupBox3.Text = getLanguage(448)
        Label6.Text = getLanguage(449)
        Label8.Text = getLanguage(450)
        GroupBox4.Text = getLanguage(447)
        LblBackgroundColor.Text = getLanguage(566)
        LblDebitColor.Text = getLanguage(54)
        LblCreditColor.Text = getLanguage(55)
        Label5.Text = getLanguage(602)
        Label7.Text = getLanguage(603)
        ChkUseRollPrinterExchange.Text = getLanguage(604)
        ChkUseRollPrinterStores.Text = getLanguage(921)
        ChkUseRollPrinterLedger.Text = getLanguage(1109)
        BtnOk.Text = getLanguage(10)
        BtnCancel.Text = getLanguage(12)
        lblBalanceBarcodeSetting.Text = getLanguage(1120)
        lblMaterialBarcode.Text = getLanguage(1121)
        lblIntegerWeight.Text = getLanguage(1122)
        lblDecimalWeight.Text = getLanguage(1123)
        lblFrom1.Text = getLanguage(734)
        lblLength1.Text = getLanguage(1124)
        lblFrom2.Text = getLanguage(734)
        lblLength2.Text = getLanguage(1124)
        lblFrom3.Text = getLanguage(734)
        lblLength3.Text = getLanguage(1124)
        lblCopiesSaleInvoice.Text = getLanguage(1126)

        ' Item order is meaningful: index 0 makes the preview round, and any other index makes it
        ' truncate. The index itself is what is stored in RoundingType.
        With CmbType.Items
            .Clear()
            .Add("(None)")
            .Add("Upper")
            .Add("Lower")
        End With

        ' Each assignment below can fire a preview or BackColorChanged handler, so the samples
        ' reflect the loaded settings once Load finishes. The stored value is the selected index,
        ' while the preview reads the item text as a digit count; the two agree when item i reads
        ' i.
        CmbDigitsAfterDecimal.SelectedIndex = ClsSetting.DigitsAfterDecimal
        CmbDigitsAfterDecimalPrice.SelectedIndex = ClsSetting.DigitsAfterDecimalPrice
        CmbType.SelectedIndex = ClsSetting.RoundingType
        ChkDigitGrouping.Checked = ClsSetting.DigitGrouping
        CmbNegative.SelectedIndex = ClsSetting.NegativeNumberFormat
        CmbFormatDate.Text = ClsSetting.DateFormat
        CmbFormatTime.Text = ClsSetting.TimeFormat
        LblBackgroundColor.BackColor = ClsSetting.BackgroundColor
        LblDebitColor.BackColor = ClsSetting.DebitColor
        LblCreditColor.BackColor = ClsSetting.CreditColor

        ' Both printer lists are filled before their Text is set, so a stored printer name can
        ' match a listed entry.
        ClsReport.FillPrinter(CmbPrinter)
        ClsReport.FillPrinter(CmbPrinterRoll)

        CmbPrinter.Text = ClsSetting.PrinterName
        CmbPrinterRoll.Text = ClsSetting.RollPrinterName
        ChkUseRollPrinterExchange.Checked = ClsSetting.UseRollPrinterExchange
        ChkUseRollPrinterStores.Checked = ClsSetting.UseRollPrinterStores
        ChkUseRollPrinterLedger.Checked = ClsSetting.UseRollPrinterLedger

        cmbMaterialBarcodeFrom.Text = ClsSetting.MaterialBarcodeFrom
        cmbMaterialBarcodeLength.Text = ClsSetting.MaterialBarcodeLength
        cmbIntegerWeightFrom.Text = ClsSetting.IntegerWeightFrom
        cmbIntegerWeightLength.Text = ClsSetting.IntegerWeightLength
        cmbDecimalWeightFrom.Text = ClsSetting.DecimalWeightFrom
        cmbDecimalWeightLength.Text = ClsSetting.DecimalWeightLength

        ' A stored zero is treated as unset and replaced by 1 in ClsSetting itself, not only in
        ' the control.
        If ClsSetting.NumberCopiesWhenPrintingSalesInvoice = 0 Then ClsSetting.NumberCopiesWhenPrintingSalesInvoice = 1
        cmbCopiesSaleInvoice.Text = ClsSetting.NumberCopiesWhenPrintingSalesInvoice

        ' Source holds a menu item's Name and is the value kept in the grid; Function is the text
        ' shown. The blank first row lets a cell be cleared, and "-" stands for a separator.
        Dim tableFunctions As New DataTable("TableFunctions")
        tableFunctions.Columns.Add("Source")
        tableFunctions.Columns.Add("Function")
        tableFunctions.Rows.Add("", "")
        tableFunctions.Rows.Add("-", "(Line separator)")

        ' Only top-level ToolStripMenuItem entries are walked; ImportToolStripFromMenuItems then
        ' adds their leaf items.
        For index = 0 To FrmMain.Menu_Main.Items.Count - 1
            If TypeOf FrmMain.Menu_Main.Items(index) Is ToolStripMenuItem Then ImportToolStripFromMenuItems(tableFunctions, CType(FrmMain.Menu_Main.Items(index), ToolStripMenuItem))
        Next

        ColFunction.DataSource = tableFunctions.DefaultView
        ColFunction.ValueMember = "Source"
        ColFunction.DisplayMember = "Function"

        ' The grid gets 50 blank rows, and saved entries fill it from the top, keeping their
        ' positions.
        DgvFunctions.Rows.Add(50)
        DgvFunctions.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()

        ' Each row's Source from Toolsbar.xml goes into column 0 of the grid row at the same
        ' index. A value missing from the combo list raises DataError, which the empty handler
        ' below swallows.
        If FileIO.FileSystem.FileExists(Application.StartupPath & "\Toolsbar.xml") Then
            Dim tableToolsbar As New DataTable("TableFunctions")
            tableToolsbar.Columns.Add("Source")
            tableToolsbar.ReadXml(Application.StartupPath & "\Toolsbar.xml")

            If tableToolsbar.Rows.Count > 0 Then
                For index As Integer = 0 To tableToolsbar.Rows.Count - 1
                    DgvFunctions.Rows(index).Cells(0).Value = tableToolsbar(index)(0)
                Next
            End If
        End If
    End Sub

    Private Sub CmbFormatDate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbFormatDate.SelectedIndexChanged
        ' Shows today's date in the chosen pattern so the user can check it before saving.
        LblDate.Text = Format(Now.Date, CmbFormatDate.Text)
    End Sub

    Private Sub CmbFormatTime_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbFormatTime.SelectedIndexChanged
        LblTime.Text = Format(TimeOfDay, CmbFormatTime.Text)
    End Sub

    ''' <summary>
    ''' Shared by four controls; it redraws a fixed sample of 123456.789 using the current digit
    ''' count, rounding mode, grouping and negative style.
    ''' </summary>
    Private Sub CmbDigitsAfterDecimal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbDigitsAfterDecimal.SelectedIndexChanged, CmbNegative.SelectedIndexChanged, CmbType.SelectedIndexChanged, ChkDigitGrouping.CheckedChanged
        Dim number As Double = 123456.789

        ' Example with 2 digits: rounding gives 123456.79. Truncation uses temp = 100, so
        ' 12345678.9 truncates to 12345678 and divides back to 123456.78.
        If CmbType.SelectedIndex = 0 Then
            number = Math.Round(number, CInt(CmbDigitsAfterDecimal.Text))
        Else
            Dim temp As Integer = 1
            For index = 1 To CInt(CmbDigitsAfterDecimal.Text)
                temp *= 10
            Next
            number = Math.Truncate(number * temp) / temp
        End If

        ' One "#" per digit; with 2 digits and grouping the pattern becomes "0,###.##" and shows
        ' 123,456.79. With 0 digits no decimal part is added, so the pattern is "0,###". Because
        ' "#" is used, trailing zeros in the decimals are not shown.
        Dim strFormat As String = ""
        For index = 1 To CInt(CmbDigitsAfterDecimal.Text)
            strFormat &= "#"
        Next
        If strFormat.Trim.Length > 0 Then strFormat = "." & strFormat.Trim
        If ChkDigitGrouping.Checked Then
            strFormat = "0,###" & strFormat
        Else
            strFormat = "0" & strFormat
        End If

        LblNumber.Text = Format(number, strFormat)

        ' The sample stays positive; only the way a minus sign is drawn is previewed: index 0 puts
        ' "-" in front, and any other index wraps the number in parentheses.
        If CmbNegative.SelectedIndex = 0 Then
            LblNumberNegative.Text = "-" & Format(number, strFormat)
        Else
            LblNumberNegative.Text = "(" & Format(number, strFormat) & ")"
        End If
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Dispose()
    End Sub

    ''' <summary>
    ''' Combo indexes and texts are stored as they stand; no range check is made here.
    ''' </summary>
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ClsSetting.DigitsAfterDecimal = CmbDigitsAfterDecimal.SelectedIndex
        ClsSetting.DigitsAfterDecimalPrice = CmbDigitsAfterDecimalPrice.SelectedIndex
        ClsSetting.RoundingType = CmbType.SelectedIndex
        ClsSetting.DigitGrouping = ChkDigitGrouping.Checked
        ClsSetting.NegativeNumberFormat = CmbNegative.SelectedIndex
        ClsSetting.DateFormat = CmbFormatDate.Text
        ClsSetting.TimeFormat = CmbFormatTime.Text
        ClsSetting.BackgroundColor = LblBackgroundColor.BackColor
        ClsSetting.DebitColor = LblDebitColor.BackColor
        ClsSetting.CreditColor = LblCreditColor.BackColor
        ClsSetting.PrinterName = CmbPrinter.Text
        ClsSetting.RollPrinterName = CmbPrinterRoll.Text
        ClsSetting.UseRollPrinterExchange = ChkUseRollPrinterExchange.Checked
        ClsSetting.UseRollPrinterStores = ChkUseRollPrinterStores.Checked
        ClsSetting.UseRollPrinterLedger = ChkUseRollPrinterLedger.Checked

        ' Val returns 0 for empty or non-numeric text. An empty copies field therefore saves 0,
        ' which the next Load turns back into 1.
        ClsSetting.MaterialBarcodeFrom = Val(cmbMaterialBarcodeFrom.Text)
        ClsSetting.MaterialBarcodeLength = Val(cmbMaterialBarcodeLength.Text)
        ClsSetting.IntegerWeightFrom = Val(cmbIntegerWeightFrom.Text)
        ClsSetting.IntegerWeightLength = Val(cmbIntegerWeightLength.Text)
        ClsSetting.DecimalWeightFrom = Val(cmbDecimalWeightFrom.Text)
        ClsSetting.DecimalWeightLength = Val(cmbDecimalWeightLength.Text)
        ClsSetting.NumberCopiesWhenPrintingSalesInvoice = Val(cmbCopiesSaleInvoice.Text)
        ' Every grid row is written, blanks included, so positions are kept when the file is read
        ' back.
        Dim tableToolsbar As New DataTable("TableFunctions")
        tableToolsbar.Columns.Add("Source")

        For index As Integer = 0 To DgvFunctions.Rows.Count - 1
            tableToolsbar.Rows.Add(DgvFunctions.Rows(index).Cells("ColFunction").Value)
        Next

        ' The file is written before ClsSetting.Save and before FrmMain rebuilds its toolbar.
        tableToolsbar.WriteXml(Application.StartupPath & "\Toolsbar.xml")

        ClsSetting.Save()

        FrmMain.Refresh()

        FrmMain.CreateControlsForToolsbar()

        ' The form stays open after saving; only a confirmation message is shown.
        MsgBox(getLanguage(170), MsgBoxStyle.Information + msgBoxAlignment(), getLanguage(114))
    End Sub

    ''' <summary>
    ''' Also handles a double-click on the swatch. The dialog starts at the current colour, and
    ''' cancelling leaves the colour unchanged.
    ''' </summary>
    Private Sub BtnBackgroundColor_Click(sender As Object, e As EventArgs) Handles BtnBackgroundColor.Click, LblBackgroundColor.DoubleClick
        ColorDialog1.Color = LblBackgroundColor.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then LblBackgroundColor.BackColor = ColorDialog1.Color
    End Sub

    Private Sub LblBackgroundColor_BackColorChanged(sender As Object, e As EventArgs) Handles LblBackgroundColor.BackColorChanged
        ' Picks a readable text colour: if R+G+B is below 300, the text is white; otherwise it is
        ' black. For example, (200,50,40) sums to 290 and gets white, while (128,128,128) sums to
        ' 384 and gets black. CInt on the first term makes the sum Integer rather than Byte, so
        ' values above 255 fit.
        If CInt(CType(sender, Label).BackColor.R) + CType(sender, Label).BackColor.G + CType(sender, Label).BackColor.B < 300 Then
            CType(sender, Label).ForeColor = Color.White
        Else
            CType(sender, Label).ForeColor = Color.Black
        End If
    End Sub

    Private Sub BtnDebitColor_Click(sender As Object, e As EventArgs) Handles BtnDebitColor.Click, LblDebitColor.DoubleClick
        ColorDialog1.Color = LblDebitColor.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then LblDebitColor.BackColor = ColorDialog1.Color
    End Sub

    Private Sub LblDebitColor_BackColorChanged(sender As Object, e As EventArgs) Handles LblDebitColor.BackColorChanged
        If CInt(CType(sender, Label).BackColor.R) + CType(sender, Label).BackColor.G + CType(sender, Label).BackColor.B < 300 Then
            CType(sender, Label).ForeColor = Color.White
        Else
            CType(sender, Label).ForeColor = Color.Black
        End If
    End Sub

    Private Sub BtnCreditColor_Click(sender As Object, e As EventArgs) Handles BtnCreditColor.Click, LblCreditColor.DoubleClick
        ColorDialog1.Color = LblCreditColor.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then LblCreditColor.BackColor = ColorDialog1.Color
    End Sub

    Private Sub LblCreditColor_BackColorChanged(sender As Object, e As EventArgs) Handles LblCreditColor.BackColorChanged
        If CInt(CType(sender, Label).BackColor.R) + CType(sender, Label).BackColor.G + CType(sender, Label).BackColor.B < 300 Then
            CType(sender, Label).ForeColor = Color.White
        Else
            CType(sender, Label).ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Only the first selected row moves. It is removed and reinserted one index earlier, then
    ''' reselected and made current, so repeated clicks keep moving the same row.
    ''' </summary>
    Private Sub BtnMoveUpFunction_Click(sender As Object, e As EventArgs) Handles BtnMoveUpFunction.Click
        If DgvFunctions.SelectedRows.Count > 0 Then
            If DgvFunctions.SelectedRows(0).Index > 0 Then
                Dim row As DataGridViewRow = DgvFunctions.SelectedRows(0)
                Dim index As Integer = DgvFunctions.SelectedRows(0).Index - 1
                DgvFunctions.Rows.RemoveAt(DgvFunctions.SelectedRows(0).Index)
                DgvFunctions.Rows.Insert(index, row)
                DgvFunctions.Rows(index).Selected = True
                DgvFunctions.CurrentCell = DgvFunctions.Rows(index).Cells(0)
            End If
        End If
    End Sub

    Private Sub BtnMoveDownFunction_Click(sender As Object, e As EventArgs) Handles BtnMoveDownFunction.Click
        If DgvFunctions.SelectedRows.Count > 0 Then
            ' The last row cannot move down; the row is reinserted one index later.
            If DgvFunctions.SelectedRows(0).Index < DgvFunctions.RowCount - 1 Then
                Dim row As DataGridViewRow = DgvFunctions.SelectedRows(0)
                Dim index As Integer = DgvFunctions.SelectedRows(0).Index + 1
                DgvFunctions.Rows.RemoveAt(DgvFunctions.SelectedRows(0).Index)
                DgvFunctions.Rows.Insert(index, row)
                DgvFunctions.Rows(index).Selected = True
                DgvFunctions.CurrentCell = DgvFunctions.Rows(index).Cells(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Left empty so that grid value errors, such as a stored name not in the function list, do not
    ''' show the default error dialog.
    ''' </summary>
    Private Sub DgvFunctions_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvFunctions.DataError

    End Sub

    ''' <summary>
    ''' Recursive: any item with a submenu is descended into, and only leaf items with non-blank
    ''' text that are Enabled are added. Dots are stripped from the display text, so "Print..." is
    ''' listed as "Print". Separators and other non-menu items are skipped.
    ''' </summary>
    Private Sub ImportToolStripFromMenuItems(ByRef table As DataTable, ByVal menuItem As ToolStripMenuItem)
        For index As Integer = 0 To menuItem.DropDownItems.Count - 1
            If TypeOf menuItem.DropDownItems(index) Is ToolStripMenuItem Then
                Dim item As ToolStripMenuItem = CType(menuItem.DropDownItems(index), ToolStripMenuItem)

                If item.HasDropDownItems Then
                    ImportToolStripFromMenuItems(table, item)
                Else
                    If item.Text.Trim.Length > 0 And item.Enabled Then table.Rows.Add(item.Name, item.Text.Replace(".", "").Trim)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' One handler filters key presses for the copies field and all six barcode position fields
    ''' through filterNumberOnly.
    ''' </summary>
    Private Sub cmbCopiesSaleInvoice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbCopiesSaleInvoice.KeyPress, cmbMaterialBarcodeFrom.KeyPress, cmbMaterialBarcodeLength.KeyPress, cmbIntegerWeightFrom.KeyPress, cmbIntegerWeightLength.KeyPress, cmbDecimalWeightFrom.KeyPress, cmbDecimalWeightLength.KeyPress
        filterNumberOnly(sender, e, False, "")
    End Sub
End Class
