' Lists money transfers between branches and tellers, lets the user filter them, and opens them
' for adding or editing. On load it sets the captions from the language table and fills the two
' branch combos. It then selects the login branch in each, which also fills the matching teller
' combo. Preview builds a SQL filter from the date pickers, combos and checkbox, and binds the
' matching rows of Viw_ExcTransactions to the grid. New and double-click open FrmTransaction
' modally with the stored Permission, then run the preview again.
Imports System.Windows.Forms
Public Class FrmTransactions
    Dim Permission As ClsPermission

    ''' <summary>
    ''' Lets Enter act like Tab on the filter controls, so the user can move through them from the
    ''' keyboard; setting Handled stops the Enter key being processed further.
    ''' </summary>
    Private Sub Enter_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ChkShowConfirmTransaction.KeyPress, CmbFromTeller.KeyPress, CmbFromBranch.KeyPress, CmbToTeller.KeyPress, CmbToBranch.KeyPress, DtpFromDate.KeyPress, DtpToDate.KeyPress
        If Asc(e.KeyChar) = 13 Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The permission object given here is checked before a new transaction is created, and is
    ''' passed to each FrmTransaction this form opens.
    ''' </summary>
    Public Sub New(ByVal Perm As ClsPermission)
        InitializeComponent()
        Permission = Perm

    End Sub
    Private Sub FrmTransactions_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dispose()
    End Sub

    ''' <summary>
    ''' Escape closes the window only after the user confirms with Yes.
    ''' </summary>
    Private Sub FrmTransactions_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then
                Me.Dispose()
            End If
        End If
    End Sub


    Private Sub FrmTransactions_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(531)
        Me.GroupBox1.Text = getLanguage(72)

        Me.Label1.Text = getLanguage(73)
        Me.Label2.Text = getLanguage(74)
        Me.Label8.Text = getLanguage(529)
        Me.Label4.Text = getLanguage(530)
        Me.Label3.Text = getLanguage(510)
        Me.Label5.Text = getLanguage(510)
        Me.ChkShowConfirmTransaction.Text = getLanguage(532)

        Me.BtnNew.Text = getLanguage(49)
        Me.BtnPreview.Text = getLanguage(67)
        Me.ColDate.HeaderText = getLanguage(52)
        Me.ColNo.HeaderText = getLanguage(65)
        Me.ColBranchFrom.HeaderText = getLanguage(529)
        Me.ColTellerFrom.HeaderText = getLanguage(510)
        Me.ColBranchTo.HeaderText = getLanguage(530)
        Me.ColTellerTo.HeaderText = getLanguage(510)
        Me.ColNote.HeaderText = getLanguage(45)
        Me.ColConfirm.HeaderText = getLanguage(345)
        'End setting language

        ClsDb.FillCombo(Me.CmbFromBranch, "Viw_Branches", "Branch_Name", "id", "(" & getLanguage(461) & ")", 0, "", "")
        ClsDb.FillCombo(Me.CmbToBranch, "F_LoadUser_Branches(" & currentLoginUserId & ", 6004)", "Branch_Name", "Branch_ID", "", 0, "", "")

        ' Setting SelectedValue to the value it already has raises no SelectedIndexChanged, so in
        ' that case the handler is called directly to fill the teller combo.
        If Me.CmbFromBranch.SelectedValue <> currentLoginBranchId Then
            Me.CmbFromBranch.SelectedValue = currentLoginBranchId
        Else
            Me.CmbFromBranch_SelectedIndexChanged(Nothing, Nothing)
        End If
        If Me.CmbToBranch.SelectedValue <> currentLoginBranchId Then
            Me.CmbToBranch.SelectedValue = currentLoginBranchId
        Else
            Me.CmbToBranch_SelectedIndexChanged(Nothing, Nothing)
        End If
        setFormatDateTimePicker(Me.DtpFromDate, False)
        setFormatDateTimePicker(Me.DtpToDate, False)
        Me.ColDate.DefaultCellStyle.Format = ClsSetting.DateFormat
        Me.DgvTransactions.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()
    End Sub
    Private IsLoading As Boolean = False
    Private Sub CmbFromBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbFromBranch.SelectedIndexChanged
        ' An empty ValueMember means the combo is not yet bound, so a change event raised while
        ' binding does nothing.
        If CmbFromBranch.ValueMember.Length = 0 Then
            Exit Sub
        End If
        Dim where As String = ""
        ' A value of 0 or less leaves the branch out of the filter. For example, branch 3 gives
        ' "Teller_Kind=0 AND Branch_ID=3", while 0 lists every teller of kind 0.
        If Me.CmbFromBranch.SelectedValue > 0 Then
            where = " AND Branch_ID=" & CmbFromBranch.SelectedValue
        End If
        ClsDb.FillCombo(Me.CmbFromTeller, "Tb_ExcTeller", "Teller_Desc", "ID", "(" & getLanguage(497) & ")", 0, "Teller_Kind=0" & where, "")
    End Sub

    Private Sub CmbToBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbToBranch.SelectedIndexChanged
        If CmbToBranch.ValueMember.Length = 0 Then
            Exit Sub
        End If
        ' The destination tellers come from a database function that takes the login user and the
        ' chosen branch.
        ClsDb.FillCombo(Me.CmbToTeller, "F_LoadExchUser_Teller(" & currentLoginUserId & ", " & Me.CmbToBranch.SelectedValue & ", 0)", "Teller_Desc", "ID", "", 0, "", "")
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPreview.Click
        If Not CheckActiveAndCountEntries() Then Exit Sub
        Dim array(5) As String
        ' Each checked picker adds one bound of the range, written as yyyy/MM/dd in the invariant
        ' culture. CONVERT(DATE) drops the time, so both ends include the whole day.
        If Me.DtpFromDate.Checked And Me.DtpToDate.Checked Then
            array(0) = "CONVERT(DATE, Tran_Date) BETWEEN '" & Me.DtpFromDate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & Me.DtpToDate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "'"
        ElseIf Me.DtpFromDate.Checked And Not Me.DtpToDate.Checked Then
            array(0) = "CONVERT(DATE, Tran_Date) >= '" & Me.DtpFromDate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "'"
        ElseIf Not Me.DtpFromDate.Checked And Me.DtpToDate.Checked Then
            array(0) = "CONVERT(DATE, Tran_Date) <= '" & Me.DtpToDate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "'"
        Else
            array(0) = ""
        End If


        ' In this and the following combos, only a selected value above 0 adds a condition.
        If CmbFromBranch.SelectedValue > 0 Then
            array(1) = "Branch_ID_F = " & CmbFromBranch.SelectedValue
        Else
            array(1) = ""
        End If

        If CmbFromTeller.SelectedValue > 0 Then
            array(2) = "Teller_ID_F = " & CmbFromTeller.SelectedValue
        Else
            array(2) = ""
        End If

        If CmbToBranch.SelectedValue > 0 Then
            array(3) = "Branch_ID_To = " & CmbToBranch.SelectedValue
        Else
            array(3) = ""
        End If
        If CmbToTeller.SelectedValue > 0 Then
            array(4) = "Teller_ID_To = " & CmbToTeller.SelectedValue
        Else
            array(4) = ""
        End If
        ' When unchecked, only unconfirmed rows are shown, and a null Confirm_Status counts as
        ' unconfirmed.
        If ChkShowConfirmTransaction.Checked = False Then
            array(5) = "ISNULL(Confirm_Status, 0)=0"
        Else
            array(5) = ""
        End If

        Dim strWhere As String = ""
        ' Each non-empty condition is put in brackets and followed by AND.
        For Each tmp As String In array
            If tmp.Trim.Length > 0 Then
                strWhere &= "(" & tmp & ") AND "
            End If
        Next
        If strWhere.Trim.Length > 0 Then
            ' Cuts the final "AND " from the end. For example, "(a) AND (b) AND " becomes "(a) AND
            ' (b) ". With no conditions the filter stays empty.
            strWhere = Mid(strWhere, 1, strWhere.Length - 4)
        End If
        Dim dt As DataTable = ClsDb.GetDataTable("Viw_ExcTransactions", "*", strWhere, "")
        Me.DgvTransactions.DataSource = dt
    End Sub

    Private Sub BtnNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnNew.Click
        ' Without insert rights a warning is shown and no form opens.
        If Permission.Insert = False Then
            MsgBox(getLanguage(365), 48 + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If
        ' Passes id 0 here, whereas a double-click passes the row's ColId.
        Dim frm As New FrmTransaction(0, Permission)
        frm.ShowDialog()
        frm = Nothing
        ' Runs the preview again after the dialog closes, so the grid shows what was saved.
        BtnPreview_Click(Nothing, Nothing)
    End Sub


    Private Sub DgvTransactions_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvTransactions.CellDoubleClick
        ' A RowIndex of -1 is the header row, so double-clicking the header opens nothing.
        If DgvTransactions.SelectedCells.Count > 0 AndAlso e.RowIndex >= 0 Then
            Dim frm As New FrmTransaction(CInt(DgvTransactions.Rows(e.RowIndex).Cells("ColId").Value), Permission)
            frm.ShowDialog()
            BtnPreview_Click(Nothing, Nothing)
            frm = Nothing
        End If
    End Sub
End Class
