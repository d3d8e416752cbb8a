''' <summary>
''' Lets the user assign bulletin numbers to accounts in the chart and saves them. Load fills the
''' grid with accounts whose ListNo is nonzero, keeping each account Id in the account cell's Tag
''' and showing serial and name as text. Ending an edit in the account cell opens the account search
''' dialog, and its choice sets both text and Tag. Save clears ListNo on every account, then writes
''' it back for each row having an Id and a nonzero number, all in one batch.
''' </summary>
Public Class FrmAccountsBulletins
    Private Sub FrmAccountsBulletins_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = FrmMain.Icon
        Text = getLanguage(1119)
        ColAccount.HeaderText = getLanguage(47)
        ColBulletinNo.HeaderText = getLanguage(295)
        BtnSave.Text = getLanguage(48)

        ColBulletinNo.DefaultCellStyle.Format = getFormatNumber()
        DgvData.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()

        ' ISNULL turns NULL into 0, so only accounts holding a nonzero bulletin number are listed.
        Dim dt As DataTable = ClsDb.GetDataTable("Tb_AccountsChart", "Id, Acc_Serial_No, Acc_Name, ListNo", "ISNULL(ListNo, 0) <> 0", "")
        DgvData.Rows.Clear()
        For Each dr As DataRow In dt.Rows
            Dim i As Integer = DgvData.Rows.Add
            ' Save reads the account Id from this Tag; the cell text is for display only.
            DgvData.Rows(i).Cells(ColAccount.Name).Tag = dr("Id")
            DgvData.Rows(i).Cells(ColAccount.Name).Value = dr("Acc_Serial_No") & " " & dr("Acc_Name")
            DgvData.Rows(i).Cells(ColBulletinNo.Name).Value = Format(dr("ListNo"), getFormatNumber())
        Next
    End Sub
    Private Sub DgvData_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvData.EditingControlShowing
        ' The grid reuses its editing TextBox, so handlers are removed before being added, keeping
        ' each one attached once.
        RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
        RemoveHandler DirectCast(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
        AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
        AddHandler DirectCast(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
    End Sub
    Private Sub TextColumn_TextChanged(sender As Object, e As EventArgs)
        If DgvData.Columns(DgvData.CurrentCell.ColumnIndex) Is ColBulletinNo Then Call setFormatNumber(sender)
    End Sub
    Private Sub TextColumn_KeyPress(sender As Object, e As KeyPressEventArgs)
        If DgvData.Columns(DgvData.CurrentCell.ColumnIndex) Is ColBulletinNo Then
            ' Bulletin numbers are capped at 15 characters and filtered to digits, while other
            ' columns allow 50.
            CType(sender, TextBox).MaxLength = 15
            Call filterNumberOnly(sender, e)
        Else
            CType(sender, TextBox).MaxLength = 50
        End If
    End Sub
    Private Sub DgvData_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvData.CellEndEdit
        If DgvData.Columns(e.ColumnIndex) Is ColAccount Then
            FrmAccountSearch.TextSearch = DgvData.CurrentCell.Value
            FrmAccountSearch.WhereSearch = "Acc_Kind = 0 AND Branch_ID=" & currentLoginBranchId
            FrmAccountSearch.Level = 4

            ' Only OK with a positive Id counts; otherwise text and Tag are cleared, so save skips
            ' the row.
            If FrmAccountSearch.ShowDialog = Windows.Forms.DialogResult.OK AndAlso Val(FrmAccountSearch.LstResult.SelectedValue) > 0 Then
                DgvData.CurrentCell.Value = FrmAccountSearch.LstResult.Text
                DgvData.CurrentCell.Tag = FrmAccountSearch.LstResult.SelectedValue
            Else
                DgvData.CurrentCell.Value = ""
                DgvData.CurrentCell.Tag = 0
            End If
        End If
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' Clearing every ListNo first means accounts left out of the grid lose their number; e.g.
        ' a row with Tag 7 and number 3 then sets ListNo 3 for Id 7.
        Dim sql As String = "UPDATE Tb_AccountsChart SET ListNo = NULL " & vbNewLine
        For Each dgvr As DataGridViewRow In DgvData.Rows
            ' Rows lacking an account Id or with a zero number are skipped and stay NULL.
            If Val(dgvr.Cells(ColAccount.Name).Tag) = 0 OrElse getNumber(dgvr.Cells(ColBulletinNo.Name).Value) = 0 Then Continue For
            sql += String.Format("UPDATE Tb_AccountsChart SET ListNo = {0} WHERE Id = {1}", getNumber(dgvr.Cells(ColBulletinNo.Name).Value), Val(dgvr.Cells(ColAccount.Name).Tag))
        Next
        ClsDb.ExecuteNonQuery(sql)
        MsgBox(getLanguage(170), MsgBoxStyle.Information + msgBoxAlignment, getLanguage(114))
    End Sub
End Class
