''' <summary>
''' A dialog that adds, edits or deletes an account matching for one journal entry, using the public
''' EntryId, AccountId, CurrencyId and Amount fields. BtnSave.Tag carries the matching record ID:
''' Load uses it to read back the saved type and note, and enables Delete only when that row exists.
''' Save calls P_Tb_AccountsMatching and writes the returned ID into BtnSave.Tag before closing with
''' OK. Delete calls P_Tb_AccountsMatching_Del for that ID and closes with Yes.
''' </summary>
Public Class FrmMatching
    Public EntryId As Integer
    Public AccountId As Integer
    Public CurrencyId As Integer
    Public Amount As Double
    Public Kind As Byte
#Region "Key Press"
    Private Sub FrmMatching_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Dispose()
    End Sub
    Private Sub TxtNote_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtNote.KeyPress
        ' Pressing Enter moves focus to the next control instead of being typed into the note.
        If Asc(e.KeyChar) = 13 Then SendKeys.Send("{TAB}") : e.Handled = True
    End Sub
#End Region

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click

        'Check active user and count entries
        If Not CheckActiveAndCountEntries() Then Return

        Dim p(8) As SqlClient.SqlParameter
        p(0) = New SqlClient.SqlParameter("@ID", SqlDbType.Int)
        p(1) = New SqlClient.SqlParameter("@Entry_ID", EntryId)
        p(2) = New SqlClient.SqlParameter("@Account_ID", AccountId)
        p(3) = New SqlClient.SqlParameter("@Matching_Currency", CurrencyId)
        p(4) = New SqlClient.SqlParameter("@Matching_Amount", Amount)
        p(5) = New SqlClient.SqlParameter("@Matching_Notes", TxtNote.Text.Trim)
        p(6) = New SqlClient.SqlParameter("@User_ID", currentLoginUserId)
        p(7) = New SqlClient.SqlParameter("@Branch_ID", currentLoginBranchId)
        ' The combo index starts at zero but stored types start at one, so the third item (index
        ' 2) is saved as 3.
        p(8) = New SqlClient.SqlParameter("@Matching_Type", CmbKind.SelectedIndex + 1)

        If (MessageQuestionSave()) = MsgBoxResult.Yes Then
            ' Marked as output so the procedure can return the record's ID, which is read after a
            ' successful call.
            p(0).Direction = ParameterDirection.Output
            If executeProcedure("P_Tb_AccountsMatching", p) Then 'اجراء الاستعلام
                MsgBox(getLanguage(170), MsgBoxStyle.Information + msgBoxAlignment, getLanguage(114))
                ' Keeping the returned ID on the Save button lets the caller read which record was
                ' written.
                BtnSave.Tag = p(0).Value
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                MsgBox(getLanguage(172), MsgBoxStyle.Exclamation + msgBoxAlignment, getLanguage(161))
            End If
        Else
            Return
        End If
    End Sub

    Private Sub FrmMatching_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = FrmMain.Icon
        Text = getLanguage(374)

        Label1.Text = getLanguage(119)
        Label10.Text = getLanguage(45)
        BtnDelete.Text = getLanguage(50)
        BtnSave.Text = getLanguage(48)

        With CmbKind
            .Items.Clear()
            .Items.Add(getLanguage(428))
            .Items.Add(getLanguage(429))
            .Items.Add(getLanguage(430))
        End With

        ' Looks up the existing matching for the ID held in BtnSave.Tag; no row means a new
        ' matching.
        Dim rFind = GetDataTable("Tb_AccountsMatching", "Matching_Type, Matching_Notes", "ID=" & Val(BtnSave.Tag), "")
        If rFind.Rows.Count > 0 Then
            ' Undoes the +1 applied on save, so a stored type 3 selects index 2.
            CmbKind.SelectedIndex = rFind(0).Item("Matching_Type") - 1
            TxtNote.Text = rFind(0).Item("Matching_Notes")
            BtnDelete.Enabled = True
        Else
            CmbKind.SelectedIndex = 0
            TxtNote.Text = ""
            BtnDelete.Enabled = False
        End If
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If MessageQuestionDelete() = MsgBoxResult.Yes Then
            Dim p(0) As SqlClient.SqlParameter
            p(0) = New SqlClient.SqlParameter("@ID", Val(BtnSave.Tag))
            If executeProcedure("P_Tb_AccountsMatching_Del", p) Then 'اجراء الاستعلام
                MsgBox(getLanguage(170), MsgBoxStyle.Information + msgBoxAlignment, getLanguage(114))
                ' Closes with Yes instead of OK, so the caller can tell a delete from a save.
                DialogResult = Windows.Forms.DialogResult.Yes
            Else
                MsgBox(getLanguage(177), MsgBoxStyle.Exclamation + msgBoxAlignment, getLanguage(161))
            End If
        Else
            Return
        End If
        Return
    End Sub
End Class
