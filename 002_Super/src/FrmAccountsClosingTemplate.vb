' Lets the user edit a per-branch list of accounts, each with an optional currency, kept in
' Tb_Closing_Template for the login branch. Load binds the currency column to the branch's
' currencies plus a leading value-0 row, then ReadData fills the grid. Ending an edit in the
' account cell runs FrmAccountSearch and stores the chosen id in the cell's Tag and its text in
' Value. Save deletes the branch's rows and sends one batch of INSERTs built from the grid's Tags.
Imports System.Data.SqlClient
Imports Super.ModFunction
Imports Super.ModValues
Imports SuperC

Public Class FrmAccountsClosingTemplate
    'Data Reader
    Private Sub ReadData()
        'Get Detail
        Dim SqlRd As SqlDataReader = Nothing

        ' ISNULL turns a missing currency into 0, which matches the value-0 row that Load adds to
        ' the currency column.
        SqlRd = ClsDb.GetRecords("Tb_Closing_Template INNER JOIN Tb_AccountsChart ON Tb_Closing_Template.AccountId = Tb_AccountsChart.ID ",
                           "Tb_Closing_Template.AccountId, " & _
                           "ISNULL(CurrencyId, 0) AS CurrencyId, " & _
                           "Tb_AccountsChart.Acc_No AS AccountNo, " & _
                           "Tb_AccountsChart.Acc_Serial_No AS AccountSerial, " & _
                           "Tb_AccountsChart.Acc_Name AS AccountName ", _
                           "Tb_Closing_Template.BranchId = " & currentLoginBranchId, "")

        DgvDetails.Rows.Clear()

        Do While SqlRd.Read
            With DgvDetails
                .Rows.Add()
                ' With AllowUserToAddRows the empty new-row placeholder stays last, so the row
                ' just added is second from the end. For example, after adding a third data row
                ' RowCount is 4 and i is 2.
                Dim i As Integer = IIf(.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)

                ' The account id lives in the Tag; Save reads only the Tag, never the displayed
                ' text.
                .Rows(i).Cells(ColAccount.Name).Tag = Val(SqlRd("AccountId"))
                .Rows(i).Cells(ColAccount.Name).Value = SqlRd("AccountSerial") & " " & SqlRd("AccountName")
                ' The value must exist in the currency column's ValueMember list, which is why
                ' Load binds that list before calling ReadData.
                .Rows(i).Cells(ColCurrency.Name).Value = SqlRd("CurrencyId")
            End With
        Loop
        SqlRd.Close()

    End Sub

    'Event
    Private Sub FrmAccountsClosing_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the form in any way disposes it, so it must be created again before reuse.
        Dispose()
    End Sub

    Private Sub FrmAccountsClosing_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then
                Dispose()
            End If
        End If
    End Sub

    Private Sub FrmAccountsClosing_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = FrmMain.Icon
        Text = getLanguage(1093)
        ColAccount.HeaderText = getLanguage(47)
        ColCurrency.HeaderText = getLanguage(321)

        BtnSave.Text = getLanguage(48)

        DgvDetails.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()

        BtnSave.Image = Image.FromFile(Application.StartupPath & "/img/Save.png")

        'Load Currencies
        With ColCurrency
            ' Copy gives a separate table, so the extra row below goes only into this copy.
            Dim TableCurrency As DataTable = ClsDb.GetDataTable("Viw_Branch_Currencies", "Currecny_ID, currency_name", "Branch_ID = " & currentLoginBranchId, "Currecny_Order").Copy
            Dim RowNew As DataRow = TableCurrency.NewRow
            RowNew("Currecny_ID") = 0
            RowNew("currency_name") = getLanguage(547)
            ' The value-0 row comes first. Save writes 0 as NULL and ReadData reads NULL back as
            ' 0, so this choice survives a save and reload.
            TableCurrency.Rows.InsertAt(RowNew, 0)
            .DataSource = TableCurrency
            .DisplayMember = "currency_name"
            .ValueMember = "Currecny_ID"
        End With

        ReadData()
    End Sub

    Private Sub DgvDetails_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDetails.CellEndEdit
        If DgvDetails.Columns(e.ColumnIndex) Is ColAccount Then
            ' The typed text becomes the search text. Column 0 of the selected result is taken as
            ' the id and column 1 as the display text.
            FrmAccountSearch.TextSearch = DgvDetails.CurrentCell.Value
            If FrmAccountSearch.ShowDialog = Windows.Forms.DialogResult.OK AndAlso FrmAccountSearch.LstResult.SelectedItems.Count > 0 Then
                DgvDetails.CurrentCell.Value = FrmAccountSearch.LstResult.SelectedItems(0)(1)
                DgvDetails.CurrentCell.Tag = FrmAccountSearch.LstResult.SelectedItems(0)(0)
            Else
                ' A cancelled or empty search clears the cell and sets Tag to 0, so Save skips
                ' that row.
                DgvDetails.CurrentCell.Value = ""
                DgvDetails.CurrentCell.Tag = 0
            End If
        End If
    End Sub

    Private Sub DgvDetails_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvDetails.DataError

    End Sub

    ''' <summary>
    ''' The grid can reuse one editing TextBox. Removing each handler before adding it keeps
    ''' handlers from piling up each time editing starts.
    ''' </summary>
    Private Sub DgvDetails_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvDetails.EditingControlShowing
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColAccount Then
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            RemoveHandler CType(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            AddHandler CType(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
        End If

        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColAccount Then
            RemoveHandler CType(e.Control, TextBox).PreviewKeyDown, AddressOf TextColumn_PreviewKeyDown
            AddHandler CType(e.Control, TextBox).PreviewKeyDown, AddressOf TextColumn_PreviewKeyDown
        End If
    End Sub

    Private Sub TextColumn_TextChanged(sender As Object, e As EventArgs)
        Dim Column As DataGridViewColumn = Nothing

        Column = DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex)

    End Sub

    Private Sub TextColumn_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColAccount Then

        End If
    End Sub

    Private Sub TextColumn_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim Column As DataGridViewColumn = Nothing

        Column = DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex)

        ' Typed text in the account cell is capped at 50 characters.
        CType(sender, TextBox).MaxLength = 50
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' The delete runs before any INSERT is built. If no row has an account, the branch's
        ' template is left empty and no message appears.
        ClsDb.ExecuteNonQuery("DELETE FROM Tb_Closing_Template WHERE BranchId = " & currentLoginBranchId)

        Dim Sql As String = ""

        For i As Integer = 0 To DgvDetails.RowCount - 1

            If Val(DgvDetails.Rows(i).Cells(ColAccount.Name).Tag) > 0 Then
                ' An empty or unset combo value gives 0 here, which is written as NULL.
                Dim CurrencyId As Double = Val(Convert.ToString(DgvDetails.Rows(i).Cells(ColCurrency.Name).Value))
                Sql &= String.Format("INSERT INTO Tb_Closing_Template (BranchId, AccountId, CurrencyId) VALUES ({0}, {1}, {2})", currentLoginBranchId, Val(DgvDetails.Rows(i).Cells(ColAccount.Name).Tag), IIf(CurrencyId > 0, CurrencyId.ToString, "NULL")) & vbNewLine
            End If
        Next

        If Sql.Trim.Length > 0 Then
            ' The success message shows only when the batch reports at least one affected row.
            If ClsDb.ExecuteNonQuery(Sql) > 0 Then
                MsgBox(getLanguage(170), MsgBoxStyle.Information + msgBoxAlignment(), getLanguage(114))
            End If
        End If
    End Sub
End Class
