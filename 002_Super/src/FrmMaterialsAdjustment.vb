''' <summary>
''' Maintains stock adjustment invoices for the current branch, one header row in
''' Tb_Material_Invoice with detail lines in Tb_Material_Invoice_Det, filtered by InvoiceCode and
''' branch. BtnNew_Click reloads the list of matching invoice Ids and puts the form into new-record
''' mode, where TxtRecordNum shows "+" and BtnSave.Tag is 0. ReadData loads one invoice either by
''' position in that list or by a direct Id, then hands control to EnabledState to set the
''' navigation buttons. In new mode the user enters a counted balance per line, and CellEndEdit
''' turns the gap against the stored balance into an input or output quantity. When an existing
''' invoice is loaded, the balance columns are hidden and the input and output columns become
''' directly editable. BtnSave_Click packs the grid into a table parameter and calls an insert or
''' update procedure depending on BtnSave.Tag.
''' </summary>
Public Class FrmMaterialsAdjustment
    ''' <summary>
    ''' Invoice Ids matching the current filter, refreshed by getRecordCountTable in BtnNew_Click; a
    ''' record number shown in TxtRecordNum is a 1-based index into this list.
    ''' </summary>
    Dim Identities As New List(Of Long)
    Dim Permission As ClsPermission
    ''' <summary>
    ''' Extra filter for the record list; it holds "InvoiceIsLocked = 0" when the user fails the
    ''' permission check with code 2005, and is empty otherwise.
    ''' </summary>
    Dim WhereReadLock As String = ""

    ''' <summary>
    ''' Replaced by a fresh instance on every BtnNew_Click; its check fields are passed unchanged
    ''' into the save procedure parameters.
    ''' </summary>
    Dim CheckData As New ClsCheckData

    ''' <summary>
    ''' Id to open directly, bypassing TxtRecordNum; ReadData resets it to 0 after a successful read
    ''' so later navigation goes by position again.
    ''' </summary>
    Dim ReadMoveId As Long = 0
    Dim InvoiceCode As Integer = 0
    ''' <summary>
    ''' An Id of 0 opens the form empty; a positive Id is loaded by the Load handler after the
    ''' record list has been built.
    ''' </summary>
    Public Sub New(Id As Long, Code As Integer, Perm As ClsPermission)
        ' This call is required by the designer.
        InitializeComponent()
        ReadMoveId = Id
        InvoiceCode = Code
        Permission = Perm
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Loads the header and detail lines of one invoice, or recovers to the last record or a new
    ''' record when nothing is found.
    ''' </summary>
    Private Sub ReadData()
        Dim dr As SqlClient.SqlDataReader = Nothing

        ' Reads only for a position within 1..Identities.Count or a direct Id; for example, with 5
        ' Ids and TxtRecordNum "3", Identities(2) is read.
        If (Val(TxtRecordNum.Text) > 0 And Val(TxtRecordNum.Text) <= Identities.Count) Or ReadMoveId > 0 Then
            If ReadMoveId = 0 Then
                ReadMoveId = Identities.Item(Val(TxtRecordNum.Text) - 1)
            End If
            dr = ClsDb.GetRecords("Tb_Material_Invoice INNER JOIN Tb_AccountsChart ON Tb_Material_Invoice.InvoiceAccountId = Tb_AccountsChart.ID LEFT JOIN Tb_Checks_Info ON Tb_Material_Invoice.Id = Tb_Checks_Info.Move_ID",
                                  "Tb_Material_Invoice.*, Tb_AccountsChart.Acc_No AS InvoiceAccountNo, Tb_AccountsChart.Acc_Serial_No AS InvoiceAccountSerial, Tb_AccountsChart.Acc_Name AS InvoiceAccountName, Check_No, Check_Date, Maturity_Date, Bank_Name, Bank_Branch_Name, Bank_Address, Beneficiary_Name ",
                                  "Tb_Material_Invoice.Id = " & ReadMoveId, "")
        End If
        ' A reader that was never opened, because the position was out of range, takes the same
        ' not-found path as a query with no rows.
        If dr IsNot Nothing AndAlso dr.HasRows Then
            dr.Read()
            ReadMoveId = 0
            BtnSave.Tag = dr("Id")

            ' IndexOf yields -1 when the loaded Id is not in the filtered list (such as one opened
            ' directly by Id), so the box then shows 0.
            TxtRecordNum.Text = Identities.IndexOf(dr("Id")) + 1
            LblTitle.Text = Me.Text & " (" & getLanguage(65).ToString & ":" & dr("InvoiceNo").ToString & ")"
            LblTitle.Tag = dr("InvoiceNo").ToString
            DtpDate.Value = dr("InvoiceDate")
            TxtNote.Text = dr("InvoiceNote")
            ' Saved invoices are edited through their stored quantities, so the balance columns
            ' are hidden and input and output become editable; BtnNew_Click reverses all four
            ' settings.
            ColRealBalance.Visible = False
            ColCurrentBalance.Visible = False
            ColCountIn.ReadOnly = False
            ColCountOut.ReadOnly = False
            ' The header reader is closed before the same variable is reused for the detail query.
            dr.Close()
            DgvDetails.Rows.Clear()
            dr = ClsDb.GetRecords("Tb_Material_Invoice_Det INNER JOIN Tb_Material ON Tb_Material_Invoice_Det.InvoiceMaterialId = Tb_Material.Id", "Tb_Material_Invoice_Det.*, Tb_Material.MaterialNo, Tb_Material.MaterialName, Tb_Material.MaterialUnit1, Tb_Material.MaterialUnit2, Tb_Material.MaterialUnit3 ", "InvoiceId = " & Val(BtnSave.Tag), "")
            While (dr.Read())
                With DgvDetails

                    .Rows.Add()
                    ' With AllowUserToAddRows on, the blank entry row stays last, so the row just
                    ' added is second from the end; for example, RowCount 4 gives index 2.
                    Dim index As Integer = IIf(.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)
                    .Rows(index).Cells("ColStore").Value = dr("InvoiceStoreId")
                    .Rows(index).Cells("ColMaterial").Tag = dr("InvoiceMaterialId")
                    .Rows(index).Cells("ColMaterial").Value = dr("MaterialNo") & " " & dr("MaterialName")
                    ' Each row gets its own unit list because units differ per material; blank
                    ' unit names are skipped, which keeps the list in unit order.
                    Dim currentComboBoxCell As New DataGridViewComboBoxCell
                    If dr("MaterialUnit1") IsNot DBNull.Value AndAlso dr("MaterialUnit1").ToString.Trim.Length > 0 Then
                        currentComboBoxCell.Items.Add(dr("MaterialUnit1"))
                    End If
                    If dr("MaterialUnit2") IsNot DBNull.Value AndAlso dr("MaterialUnit2").ToString.Trim.Length > 0 Then
                        currentComboBoxCell.Items.Add(dr("MaterialUnit2"))
                    End If
                    If dr("MaterialUnit3") IsNot DBNull.Value AndAlso dr("MaterialUnit3").ToString.Trim.Length > 0 Then
                        currentComboBoxCell.Items.Add(dr("MaterialUnit3"))
                    End If

                    currentComboBoxCell.FlatStyle = FlatStyle.Flat
                    If currentComboBoxCell.Items.Count > 0 Then
                        ' InvoiceMaterialUnit is stored 1-based while the combo index is 0-based;
                        ' BtnSave_Click adds the 1 back.
                        setSelectedIndexComboBoxCell(currentComboBoxCell, dr("InvoiceMaterialUnit") - 1)
                    End If
                    .Rows(index).Cells("ColUnit") = currentComboBoxCell
                    ' Quantities are shown as absolute values, so sign information in the stored
                    ' input or output does not reach the grid.
                    .Rows(index).Cells("ColCountIn").Value = Format(Math.Abs(dr("InvoiceInput")), getFormatNumber(True))
                    .Rows(index).Cells("ColCountOut").Value = Format(Math.Abs(dr("InvoiceOutput")), getFormatNumber(True))
                    .Rows(index).Cells("ColNote").Value = dr("InvoiceNote")

                End With
            End While
            dr.Close()
        Else
            ' On not found, the user is warned and the record number jumps to the last position;
            ' for example, a failed read of 3 with "/7" retries record 7, while a failed read of 7
            ' itself, or an empty list, falls back to a new record.
            If dr IsNot Nothing Then dr.Close()
            MsgBox(getLanguage(178), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Dim TempRecordNum As Integer = Val(TxtRecordNum.Text)
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            If Val(TxtRecordNum.Text) > 0 And Val(TxtRecordNum.Text) <> TempRecordNum Then
                ReadMoveId = 0
                ReadData()
            Else
                BtnNew_Click(Nothing, Nothing)
            End If
        End If
        ' Runs on both paths, so the buttons always match the final TxtRecordNum and record count.
        EnabledState()
        DtpDate.Focus()

    End Sub

    ''' <summary>
    ''' Enter in the date or note field moves focus forward as Tab would.
    ''' </summary>
    Private Sub Enter_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DtpDate.KeyPress, TxtNote.KeyPress

        If Asc(e.KeyChar) = 13 Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Derives button states from TxtRecordNum and the count after the "/" in LblRecordCount. With
    ''' 1 of 5, Back and First are off and Next and Last are on. In "+" mode, New and Delete are off
    ''' and the save caption switches to the other language entry. An empty list (count 0) enables
    ''' all four navigation buttons.
    ''' </summary>
    Private Sub EnabledState()
        Dim LastRecord As Integer = CInt(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text)))
        BtnBack.Enabled = TxtRecordNum.Text <> "1" Or LastRecord = 0
        BtnFirst.Enabled = BtnBack.Enabled
        BtnNext.Enabled = Val(TxtRecordNum.Text) <> LastRecord Or LastRecord = 0
        BtnLast.Enabled = BtnNext.Enabled
        BtnNew.Enabled = TxtRecordNum.Text <> "+" AndAlso Val(TxtRecordNum.Text) <= LastRecord
        BtnDelete.Enabled = BtnNew.Enabled
        BtnSave.Text = IIf(BtnNew.Enabled, getLanguage(51), getLanguage(48))
        ' Static keeps one ToolTip across calls; RemoveAll clears the previous text so the tooltip
        ' shows only the current invoice Id.
        Static toolTipControl As New ToolTip
        toolTipControl.RemoveAll()
        toolTipControl.SetToolTip(TxtRecordNum, BtnSave.Tag)
    End Sub

    ''' <summary>
    ''' Repositions the counter, record box and back buttons leftward from BtnNext, so a longer
    ''' count text pushes them left instead of overlapping.
    ''' </summary>
    Private Sub LblRecordCount_Resize(sender As Object, e As EventArgs) Handles LblRecordCount.Resize
        If Visible Then

            LblRecordCount.Left = BtnNext.Left - LblRecordCount.Width - 6
            TxtRecordNum.Left = LblRecordCount.Left - TxtRecordNum.Width - 6
            BtnBack.Left = TxtRecordNum.Left - BtnBack.Width - 6
            BtnFirst.Left = BtnBack.Left - BtnFirst.Width - 6
        End If
    End Sub

    ''' <summary>
    ''' From new mode, Back opens the last record; otherwise it steps down one position and stops at
    ''' 1.
    ''' </summary>
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        If TxtRecordNum.Text = "+" Then
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            ReadData()
        Else
            If Val(TxtRecordNum.Text) > 1 Then
                TxtRecordNum.Text = Val(TxtRecordNum.Text) - 1
                ReadData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the record list is empty.
    ''' </summary>
    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        If Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) > 0 Then
            TxtRecordNum.Text = 1
            ReadData()
        End If
    End Sub

    ''' <summary>
    ''' Stops at the last position; in "+" mode Val gives 0, so Next opens record 1.
    ''' </summary>
    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        If Val(TxtRecordNum.Text) < Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) Then
            TxtRecordNum.Text = Val(TxtRecordNum.Text) + 1
            ReadData()
        End If
    End Sub

    ''' <summary>
    ''' Copies the count into the record box, so ReadData opens the final Id in Identities.
    ''' </summary>
    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        If Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) > 0 Then
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            ReadData()
        End If
    End Sub

    ''' <summary>
    ''' Only digits are let through; Enter with a positive number jumps straight to that record.
    ''' </summary>
    Private Sub TxtRecordNum_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRecordNum.KeyPress
        filterNumberOnly(sender, e, False, "")
        If Asc(e.KeyChar) = 13 Then
            If Val(TxtRecordNum.Text) > 0 Then
                ReadData()
            End If
        End If
    End Sub

    Private Sub FrmMaterialsAdjustment_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        normalFormWindowState()
        DtpDate.Focus()
    End Sub

    ''' <summary>
    ''' Disposes the form on every close, so a fresh instance is needed to reopen it.
    ''' </summary>
    Private Sub FrmMaterialsAdjustment_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Escape closes the form only after the user confirms.
    ''' </summary>
    Private Sub FrmMaterialsAdjustment_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then
                Me.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' BtnNew_Click must run before ReadData so Identities and the store list exist when a directly
    ''' requested invoice is loaded and its position looked up.
    ''' </summary>
    Private Sub FrmMaterialsAdjustment_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = FrmMain.Icon

        Me.Text = getLanguage(920)
        Label1.Text = getLanguage(52)
        Label10.Text = getLanguage(45)

        BtnNew.Text = getLanguage(49)
        BtnDelete.Text = getLanguage(50)

        ColStore.HeaderText = getLanguage(138)
        ColMaterial.HeaderText = getLanguage(158)
        ColUnit.HeaderText = getLanguage(118)
        ColRealBalance.HeaderText = getLanguage(992)
        ColCurrentBalance.HeaderText = getLanguage(993)
        ColCountIn.HeaderText = getLanguage(153)
        ColCountOut.HeaderText = getLanguage(154)
        ColNote.HeaderText = getLanguage(45)

        ColCurrentBalance.DefaultCellStyle.Format = getFormatNumber(True)
        ColRealBalance.DefaultCellStyle.Format = getFormatNumber(True)
        ColCountIn.DefaultCellStyle.Format = getFormatNumber(True)
        ColCountOut.DefaultCellStyle.Format = getFormatNumber(True)

        setFormatDateTimePicker(DtpDate, False)

        DgvDetails.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()

        BtnNext.Image = Image.FromFile(Application.StartupPath & "/img/MoveNext.png")
        BtnLast.Image = Image.FromFile(Application.StartupPath & "/img/MoveLast.png")
        BtnBack.Image = Image.FromFile(Application.StartupPath & "/img/MoveBack.png")
        BtnFirst.Image = Image.FromFile(Application.StartupPath & "/img/MoveFirst.png")

        RotateImageRightLayout(BtnNext.Image)
        RotateImageRightLayout(BtnLast.Image)
        RotateImageRightLayout(BtnBack.Image)
        RotateImageRightLayout(BtnFirst.Image)

        BtnSave.Image = Image.FromFile(Application.StartupPath & "/img/Save.png")
        BtnNew.Image = Image.FromFile(Application.StartupPath & "/img/New.png")
        BtnDelete.Image = Image.FromFile(Application.StartupPath & "/img/Delete.png")

        Call BtnNew_Click(BtnNew, Nothing)
        If ReadMoveId > 0 Then
            Call ReadData()
        End If
    End Sub

    ''' <summary>
    ''' Resets the form to a blank invoice and rebuilds the record list and store choices; save and
    ''' delete call it too, which refreshes the count after each change.
    ''' </summary>
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click

        If Not Permission.GetPermissionScalar(currentLoginUserId, 2005, currentLoginBranchId) Then
            WhereReadLock = "InvoiceIsLocked = 0"
        Else
            WhereReadLock = ""
        End If

        ' The filter joins code, branch and the optional lock condition; for example, "InvoiceCode
        ' = 5 AND InvoiceBranchId=2 AND InvoiceIsLocked = 0".
        LblRecordCount.Text = "/" & getRecordCountTable("Tb_Material_Invoice", "Id", Identities, "InvoiceCode = " & InvoiceCode & " AND InvoiceBranchId=" & currentLoginBranchId & IIf((WhereReadLock.Trim.Length > 0), " AND " & WhereReadLock, ""))
        With ColStore
            ' Stores are limited to the login branch, and Copy gives the column its own table
            ' rather than the one returned by GetDataTable.
            .DataSource = ClsDb.GetDataTable("Tb_Store", "*", "BranchId = " & currentLoginBranchId, "").Copy
            .DisplayMember = "StoreName"
            .ValueMember = "Id"

        End With
        CheckData = New ClsCheckData
        BtnSave.Tag = 0
        TxtRecordNum.Text = "+"
        LblTitle.Text = Me.Text & " (" & getLanguage(49).ToString & ")"
        LblTitle.Tag = 0
        DgvDetails.Rows.Clear()
        TxtNote.Text = ""

        ' In new mode the input and output columns are read-only because CellEndEdit fills them
        ' from the entered real balance.
        ColRealBalance.Visible = True
        ColCurrentBalance.Visible = True
        ColCountIn.ReadOnly = True
        ColCountOut.ReadOnly = True
        EnabledState()
        DtpDate.Focus()

    End Sub

    ''' <summary>
    ''' Handles three columns: a finished real balance computes the quantity change, a finished
    ''' material name opens the search dialog, and a changed unit reloads the balance.
    ''' </summary>
    Private Sub DgvDetails_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDetails.CellEndEdit

        If DgvDetails.Columns(e.ColumnIndex) Is ColRealBalance Then
            ' Zero or negative entries are blanked. Then current minus real decides the direction:
            ' current 10 and real 7 give output 3 and input 0, while real 12 gives -2, so input 2
            ' and output 0.
            DgvDetails(e.ColumnIndex, e.RowIndex).Value = IIf(getNumber(DgvDetails(e.ColumnIndex, e.RowIndex).Value) > 0, getNumber(DgvDetails(e.ColumnIndex, e.RowIndex).Value), "")
            Dim balance As Double = getNumber(DgvDetails("ColCurrentBalance", e.RowIndex).Value) - getNumber(DgvDetails("ColRealBalance", e.RowIndex).Value)
            If balance > 0 Then
                DgvDetails("ColCountIn", e.RowIndex).Value = 0
                DgvDetails("ColCountOut", e.RowIndex).Value = balance
            Else
                DgvDetails("ColCountIn", e.RowIndex).Value = Math.Abs(balance)
                DgvDetails("ColCountOut", e.RowIndex).Value = 0
            End If
        End If

        ' The typed text seeds the search dialog; only an OK result with a positive selected Id
        ' accepts the material, and anything else clears both the name and the Tag.
        If DgvDetails.Columns(e.ColumnIndex) Is ColMaterial Then

            FrmMaterialSearch.TextSearch = DgvDetails.CurrentCell.Value

            ' The material Id is kept in the cell Tag while the cell value holds the display text;
            ' save and balance lookups read the Tag.
            If FrmMaterialSearch.ShowDialog = Windows.Forms.DialogResult.OK AndAlso Val(FrmMaterialSearch.LstResult.SelectedValue) > 0 Then
                DgvDetails.CurrentCell.Value = FrmMaterialSearch.LstResult.Text
                DgvDetails.CurrentCell.Tag = FrmMaterialSearch.LstResult.SelectedValue
                Dim currentComboBoxCell As New DataGridViewComboBoxCell
                Dim dt As DataTable = ClsDb.GetDataTable("Tb_Material", "MaterialCurrencyId, MaterialUnit1, MaterialUnit2, MaterialUnit3, MaterialUnit2ToUnit1, MaterialUnit3ToUnit1", "Id = " & Val(FrmMaterialSearch.LstResult.SelectedValue), "")
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    If dt(0)("MaterialUnit1") IsNot DBNull.Value AndAlso dt(0)("MaterialUnit1").ToString.Trim.Length > 0 Then
                        currentComboBoxCell.Items.Add(dt(0)("MaterialUnit1"))
                    End If
                    If dt(0)("MaterialUnit2") IsNot DBNull.Value AndAlso dt(0)("MaterialUnit2").ToString.Trim.Length > 0 Then
                        currentComboBoxCell.Items.Add(dt(0)("MaterialUnit2"))
                    End If
                    If dt(0)("MaterialUnit3") IsNot DBNull.Value AndAlso dt(0)("MaterialUnit3").ToString.Trim.Length > 0 Then
                        currentComboBoxCell.Items.Add(dt(0)("MaterialUnit3"))
                    End If
                    ' The conversion factors of units 2 and 3 to unit 1 are copied into the row
                    ' alongside the unit list.
                    DgvDetails.Rows(e.RowIndex).Cells("ColUnit2ToUnit1").Value = dt(0)("MaterialUnit2ToUnit1")
                    DgvDetails.Rows(e.RowIndex).Cells("ColUnit3ToUnit1").Value = dt(0)("MaterialUnit3ToUnit1")

                End If

                currentComboBoxCell.FlatStyle = FlatStyle.Flat
                If currentComboBoxCell.Items.Count > 0 Then
                    ' A newly chosen material always starts on its first non-empty unit.
                    setSelectedIndexComboBoxCell(currentComboBoxCell, 0)
                End If
                DgvDetails.Rows(e.RowIndex).Cells("ColUnit") = currentComboBoxCell

            Else
                DgvDetails.CurrentCell.Value = ""
                DgvDetails.CurrentCell.Tag = 0
            End If
            ' getMaterialData acts only when the Tag is positive, so after a cancelled search the
            ' row's balance cells keep their previous values.
            getMaterialData(e.RowIndex)
        End If
        ' Changing the unit re-queries the balance because F_GetBalanceMaterial takes the unit as
        ' an argument.
        If DgvDetails.Columns(e.ColumnIndex) Is ColUnit Then
            getMaterialData(e.RowIndex)
        End If

    End Sub

    ''' <summary>
    ''' Handling DataError keeps the grid from showing its default error dialog for cell values it
    ''' cannot display.
    ''' </summary>
    Private Sub DgvDetails_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvDetails.DataError
    End Sub

    ''' <summary>
    ''' The grid reuses one TextBox editing control, so handlers are removed before being added to
    ''' keep each event attached once; only the material, real balance and note columns take this
    ''' path.
    ''' </summary>
    Private Sub DgvDetails_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvDetails.EditingControlShowing
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColMaterial _
            Or DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColRealBalance _
            Or DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColNote Then
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            RemoveHandler CType(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            AddHandler CType(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
        End If

    End Sub
    ''' <summary>
    ''' Number formatting while typing applies to the real balance column only, even though the same
    ''' handler is attached for the other text columns.
    ''' </summary>
    Private Sub TextColumn_TextChanged(sender As Object, e As EventArgs)
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColRealBalance Then
            setFormatNumber(sender, True)
        End If

    End Sub
    ''' <summary>
    ''' The length limit is reset on each key press because the shared TextBox moves between
    ''' columns: 9 characters for the numeric real balance, 50 elsewhere.
    ''' </summary>
    Private Sub TextColumn_KeyPress(sender As Object, e As KeyPressEventArgs)
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColRealBalance Then
            CType(sender, TextBox).MaxLength = 9
            filterNumberOnly(sender, e, True, "")
        Else
            CType(sender, TextBox).MaxLength = 50
        End If
    End Sub

    ''' <summary>
    ''' Gives the new entry row a default store, skipped while the form is not yet visible. It takes
    ''' the first store in the list, or once NewRowIndex exceeds 1, the store in the row two above
    ''' it; for example, NewRowIndex 3 copies row 1.
    ''' </summary>
    Private Sub DgvDetails_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DgvDetails.RowsAdded
        If Not Me.Visible Then
            Return
        End If

        If ColStore.DataSource IsNot Nothing AndAlso CType(ColStore.DataSource, DataTable).Rows.Count > 0 Then
            Dim Store As Long = CType(ColStore.DataSource, DataTable)(0)(0)
            If DgvDetails.NewRowIndex > 1 Then
                Store = DgvDetails("ColStore", DgvDetails.NewRowIndex - 2).Value
            End If
            DgvDetails("ColStore", DgvDetails.NewRowIndex).Value = Store
        End If
    End Sub

    ''' <summary>
    ''' Validates, collects the grid lines, then inserts or updates the invoice through stored
    ''' procedures.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click

        ' Saving stops when CheckActiveAndCountEntries returns False.
        If Not CheckActiveAndCountEntries() Then
            Exit Sub
        End If

        Dim DetailsDataTable As New DataTable("Table1")
        With DetailsDataTable
            .Columns.Add("InvoiceStoreId")
            .Columns.Add("InvoiceMaterialId")
            .Columns.Add("InvoiceMaterialUnit")
            .Columns.Add("InvoiceInput")
            .Columns.Add("InvoiceOutput")
            .Columns.Add("InvoicePrice")
            .Columns.Add("InvoiceTotal")
            .Columns.Add("InvoiceDiscountPercent")
            .Columns.Add("InvoiceNote")
        End With
        ' A line is kept only if it has a store, a material Id and a nonzero net quantity; input 0
        ' with output 3 is kept, 0 with 0 is dropped. Price, total and discount are always sent as
        ' 0.
        For r As Integer = 0 To DgvDetails.RowCount - 1
            If Val(DgvDetails.Rows(r).Cells("ColStore").Value) > 0 And Val(DgvDetails.Rows(r).Cells("ColMaterial").Tag) > 0 Then
                If getNumber(DgvDetails.Rows(r).Cells("ColCountIn").Value) - getNumber(DgvDetails.Rows(r).Cells("ColCountOut").Value) <> 0 Then

                    DetailsDataTable.Rows.Add(
                        Val(DgvDetails.Rows(r).Cells("ColStore").Value),
                        Val(DgvDetails.Rows(r).Cells("ColMaterial").Tag),
                        getSelectedIndexComboBoxCell(DgvDetails.Rows(r).Cells("ColUnit")) + 1,
                        getNumber(DgvDetails.Rows(r).Cells("ColCountIn").Value),
                        getNumber(DgvDetails.Rows(r).Cells("ColCountOut").Value),
                        0,
                        0,
                        0,
                        DgvDetails.Rows(r).Cells("ColNote").Value
                    )
                End If
            End If
        Next

        ' A save with no qualifying lines is refused before any database call.
        If DetailsDataTable.Rows.Count = 0 Then
            MsgBox(getLanguage(192), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            DgvDetails.Focus()
            Exit Sub
        End If
        ' The expenses table is sent with its columns defined but no rows, since an adjustment
        ' carries no expenses.
        Dim InvoiceExpensesDataTable As New DataTable
        With InvoiceExpensesDataTable
            .Columns.Add("AccountId")
            .Columns.Add("ContraAccountId")
            .Columns.Add("CurrencyId")
            .Columns.Add("DiscountValue")
            .Columns.Add("AddedValue")
            .Columns.Add("ExchangePrice")
            .Columns.Add("ExchangeValue")
            .Columns.Add("Note")

        End With
        ' The currency is the first branch currency in Currecny_Order, and the account is the
        ' first Id returned by F_LoadAccountsDefault for that currency, branch and user.
        Dim CurrencyId As Integer = ClsDb.GetDataTable("Viw_Branch_Currencies", "Currecny_ID", "Branch_ID=" & Val(currentLoginBranchId), "Currecny_Order").Rows(0)(0)
        Dim DefaultAccount As Integer = ClsDb.GetDataTable("F_LoadAccountsDefault('1, 2', " & CurrencyId & ", " & Val(currentLoginBranchId) & ", " & Val(currentLoginUserId) & ")", "ID", "", "").Rows(0)(0)
        ' Twenty-four parameters; the insert procedure receives them in this order, and @InvoiceId
        ' at slot 0 doubles as output on insert and key on update.
        Dim Params(23) As SqlClient.SqlParameter
        Params(0) = New SqlClient.SqlParameter("@InvoiceId", SqlDbType.Int)
        Params(1) = New SqlClient.SqlParameter("@InvoiceCode", InvoiceCode)
        Params(2) = New SqlClient.SqlParameter("@InvoiceDate", DtpDate.Value)
        Params(3) = New SqlClient.SqlParameter("@InvoiceMethod", 0)
        Params(4) = New SqlClient.SqlParameter("@InvoiceAccountId", DefaultAccount)
        Params(5) = New SqlClient.SqlParameter("@InvoiceCurrencyId", CurrencyId)
        Params(6) = New SqlClient.SqlParameter("@Check_No", CheckData.CheckNo)
        Params(7) = New SqlClient.SqlParameter("@Check_Value", 0)
        Params(8) = New SqlClient.SqlParameter("@Check_Date", CheckData.DateCheck)
        Params(9) = New SqlClient.SqlParameter("@Maturity_Date", CheckData.DateMaturity)
        Params(10) = New SqlClient.SqlParameter("@Bank_Name", CheckData.BankName)
        Params(11) = New SqlClient.SqlParameter("@Bank_Branch_Name", CheckData.BankBranch)
        Params(12) = New SqlClient.SqlParameter("@Bank_Address", CheckData.BankAddress)
        Params(13) = New SqlClient.SqlParameter("@Beneficiary_Name", CheckData.BeneficiaryName)
        Params(14) = New SqlClient.SqlParameter("@InvoiceDiscountValue", 0)
        Params(15) = New SqlClient.SqlParameter("@InvoiceTaxValue", 0)
        Params(16) = New SqlClient.SqlParameter("@InvoicePaymentValue", 0)
        Params(17) = New SqlClient.SqlParameter("@InvoicePaymentAccountId", 0)
        Params(18) = New SqlClient.SqlParameter("@InvoiceNote", TxtNote.Text.Trim())
        Params(19) = New SqlClient.SqlParameter("@DocumentNo", "")
        Params(20) = New SqlClient.SqlParameter("@InvoiceUserId", Val(currentLoginUserId))
        Params(21) = New SqlClient.SqlParameter("@InvoiceBranchId", Val(currentLoginBranchId))
        Params(22) = New SqlClient.SqlParameter("@InvoiceDetails", DetailsDataTable)
        Params(23) = New SqlClient.SqlParameter("@InvoiceExpenses", InvoiceExpensesDataTable)

        ' A Tag of 0 means the form holds an unsaved invoice, so insert rights are checked;
        ' otherwise edit rights apply.
        If Val(BtnSave.Tag) = 0 Then
            If Not Permission.Insert Then
                MsgBox(getLanguage(365), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
                Return
            End If
            If MessageQuestionSave() = MsgBoxResult.Yes Then
                Params(0).Direction = ParameterDirection.Output
                If executeProcedure("P_Tb_Material_Invoice_Ins", Params) Then
                    MsgBox(getLanguage(170), MsgBoxStyle.OkOnly + MsgBoxStyle.Information + msgBoxAlignment(), getLanguage(114))
                    ' After a successful insert the form returns to a blank invoice, which also
                    ' refreshes the record count.
                    BtnNew_Click(Nothing, Nothing)
                Else
                    MsgBox(getLanguage(172), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
                    DtpDate.Focus()
                End If
            End If

        Else
            If Not Permission.Edit Then
                MsgBox(getLanguage(366), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
                Return
            End If
            If MessageQuestionUpdate() = MsgBoxResult.Yes Then
                ' Slot 1, @InvoiceCode, is passed to removeItemSqlParameter before the update
                ' call; slot 0 is then given the current Id.
                removeItemSqlParameter(Params, 1)
                Params(0).Value = Val(BtnSave.Tag)
                If executeProcedure("P_Tb_Material_Invoice_Upd", Params) Then
                    ' After an update the form stays on the same invoice.
                    MsgBox(getLanguage(170), MsgBoxStyle.OkOnly + MsgBoxStyle.Information + msgBoxAlignment(), getLanguage(114))
                Else
                    MsgBox(getLanguage(174), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
                    DtpDate.Focus()
                End If
            Else

            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes the invoice whose Id is in BtnSave.Tag; EnabledState keeps this button disabled in
    ''' new mode.
    ''' </summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If Not Permission.Delete Then
            MsgBox(getLanguage(367), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Return
        End If
        If MessageQuestionDelete() = MsgBoxResult.Yes Then
            Dim Params(0) As SqlClient.SqlParameter
            Params(0) = New SqlClient.SqlParameter("@Id", Val(BtnSave.Tag))
            If executeProcedure("P_Tb_Material_Invoice_Del", Params) Then
                MsgBox(getLanguage(170), MsgBoxStyle.OkOnly + MsgBoxStyle.Information + msgBoxAlignment(), getLanguage(114))
                BtnNew_Click(Nothing, Nothing)
            Else
                MsgBox(getLanguage(177), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
                DtpDate.Focus()
            End If
        Else

        End If
    End Sub
    ''' <summary>
    ''' Looks up the stored balance of the row's material in its store and selected unit (1-based),
    ''' puts it in both balance columns and zeroes input and output. With balance 10 the row starts
    ''' at no change until a different real balance is entered.
    ''' </summary>
    Public Sub getMaterialData(ByVal RowIndex As Integer)
        Dim Unit As Byte = getSelectedIndexComboBoxCell(DgvDetails.Rows(RowIndex).Cells("ColUnit")) + 1

        If Val(DgvDetails.Rows(RowIndex).Cells("ColMaterial").Tag) > 0 Then

            Dim dt As DataTable = ClsDb.ExecuteQueryResultTable("SELECT dbo.F_GetBalanceMaterial(" & Val(DgvDetails.Rows(RowIndex).Cells("ColMaterial").Tag) & ", " & Unit & ", " & Val(DgvDetails.Rows(RowIndex).Cells("ColStore").Value) & ") Balance")

            DgvDetails.Rows(RowIndex).Cells("ColRealBalance").Value = dt(0)("Balance")
            DgvDetails.Rows(RowIndex).Cells("ColCurrentBalance").Value = dt(0)("Balance")
            DgvDetails.Rows(RowIndex).Cells("ColCountIn").Value = 0
            DgvDetails.Rows(RowIndex).Cells("ColCountOut").Value = 0
        End If

    End Sub
    ''' <summary>
    ''' A branch with no stores cannot record lines, so the form warns and closes once it is shown.
    ''' </summary>
    Private Sub FrmMaterialsAdjustment_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If CType(ColStore.DataSource, DataTable).Rows.Count = 0 Then
            MsgBox(getLanguage(501), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Me.Dispose()
        End If
    End Sub


End Class
