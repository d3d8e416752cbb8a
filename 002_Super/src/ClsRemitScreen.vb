Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' What the handlers of the remittance screens (ClsRemit, ClsRemitPay) share. The screen's controls
''' of the names of their WithEvents fields are taken from it (ScreenName gives the name on the
''' screen); those named in WithoutEvents are taken without their events, which the screen handles
''' itself or which are left unhandled.
''' The documents of the screen, rows of Table of the kind Kind in the login branch, are moved
''' through with the record buttons, locked, confirmed and cancelled, deleted; the account menu
''' serves a box of accounts and a label whose Tag is an account.
''' </summary>
Friend MustInherit Class ClsRemitScreen

    Protected Frm As Form
    Protected Kind As Integer
    Protected Permission As ClsPermission
    Protected Identities As New List(Of Long)
    Protected ReadMoveId As Long
    ' The date of the document as read or started, to tell when it was moved.
    Protected dateTime As Date
    Protected Tip As New ToolTip
    Private Table As String

    Friend WithEvents BtnFirst, BtnBack, BtnNext, BtnLast, BtnSave, BtnDelete, BtnLock, BtnConfirm, BtnCancel As Button
    Friend WithEvents TxtRecordNum As TextBox
    Friend WithEvents LblRecordCount As Label
    Friend WithEvents CMnuAccount As ContextMenuStrip
    Friend WithEvents CMnuCard, CMnuLedger, CMnuBalance As ToolStripMenuItem

    Protected Sub New(ByVal Screen As Form, ByVal DocumentKind As Integer, ByVal Id As Long, ByVal Perm As ClsPermission, ByVal DocumentTable As String,
                      ByVal ParamArray WithoutEvents() As String)
        Kind = DocumentKind
        Dim T As Type = Me.GetType
        Do Until T Is GetType(Object)
            For Each Field As FieldInfo In T.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                If Not Field.IsDefined(GetType(Runtime.CompilerServices.AccessedThroughPropertyAttribute), False) Then Continue For
                Dim Name As String = Field.Name.TrimStart("_"c)
                Dim Source As PropertyInfo = Screen.GetType.GetProperty(ScreenName(Name), BindingFlags.Instance Or BindingFlags.NonPublic)
                If Source Is Nothing Then Continue For
                If WithoutEvents.Contains(Name) Then
                    Field.SetValue(Me, Source.GetValue(Screen))
                Else
                    T.GetProperty(Name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Me, Source.GetValue(Screen))
                End If
            Next
            T = T.BaseType
        Loop
        Frm = Screen
        ' The window's own events are handled for the receipt and the paying screen only.
        If Kind = IntVoucherEntry.Rem_Storage OrElse Kind = 76 Then
            AddHandler Frm.Activated, AddressOf Frm_Activated
            AddHandler Frm.FormClosing, AddressOf Frm_FormClosing
            AddHandler Frm.KeyDown, AddressOf Frm_KeyDown
        End If
        ReadMoveId = Id
        Permission = Perm
        Table = DocumentTable
    End Sub

    ' The name on the screen of the control of a field.
    Protected Overridable Function ScreenName(ByVal Name As String) As String
        Return Name
    End Function

    Protected MustOverride Sub ReadData()
    Protected MustOverride Sub NewRecord()
    Protected MustOverride Sub PrintDocument(ByVal Id As Integer)
    ' Whether what is typed in and not saved would be lost.
    Protected MustOverride Function Unsaved() As Boolean
    Protected MustOverride ReadOnly Property DateBox As DateTimePicker

    Protected Sub SetItems(ByVal Cmb As ComboBox, ByVal ParamArray Texts() As Integer)
        Cmb.Items.Clear()
        For Each Text As Integer In Texts
            Cmb.Items.Add(getLanguage(Text))
        Next
        Cmb.SelectedIndex = 0
    End Sub

    ' Binds the box to the one row stored (a bank typed without a card has id 0), for a box whose list is looked up by what is typed in it; none stored shows nothing.
    Protected Sub OneRow(ByVal Cmb As ComboBox, ByVal Id As Object, ByVal Text As String, ByVal ParamArray Extra() As String)
        Dim DT As New DataTable("Table")
        DT.Columns.Add("id")
        DT.Columns.Add("value")
        DT.Columns.Add("Card_Address")
        DT.Columns.Add("Card_Mob1")
        If Not IsDBNull(Id) OrElse Text.Length > 0 Then DT.Rows.Add(If(IsDBNull(Id), 0, Id), Text, If(Extra.Length > 0, Extra(0), ""), If(Extra.Length > 1, Extra(1), ""))
        Cmb.DataSource = DT
        Cmb.DisplayMember = "value"
        Cmb.ValueMember = "id"
        If DT.Rows.Count = 0 Then Cmb.Text = ""
    End Sub

    ''' <summary>
    ''' Saves the document shown with its parameters P (P(0) is its @Id): a new one, its kind in
    ''' KindParameter, with P_<Table>_Ins (and prints it as the options say), a stored one with
    ''' P_<Table>_Upd.
    ''' </summary>
    Protected Sub SaveDocument(ByVal P As List(Of SqlParameter), ByVal KindParameter As String)
        If Val(BtnSave.Tag) = 0 Then
            If Not Permission.Insert Then
                MsgBox(getLanguage(365), vbExclamation + msgBoxAlignment(), getLanguage(161)) : Exit Sub
            End If
            If MessageQuestionSave() = vbYes Then
                P(0).Direction = ParameterDirection.Output
                P.Insert(1, New SqlParameter(KindParameter, Kind))
                If executeProcedure("P_" & Table & "_Ins", P.ToArray) Then
                    MsgBox(getLanguage(170), vbInformation + msgBoxAlignment(), getLanguage(114))
                    If Permission.Print AndAlso ClsOption.GetOptionScalar(OptionField.Print_Direct_After_Save) Then
                        If Not ClsOption.GetOptionScalar(OptionField.Question_Message_If_Print_Direct) OrElse
                           MsgBox(getLanguage(660), vbQuestion + vbYesNo + msgBoxAlignment(), getLanguage(162)) = vbYes Then PrintDocument(P(0).Value)
                    End If
                    NewRecord()
                Else
                    MsgBox(getLanguage(172), vbExclamation + msgBoxAlignment(), getLanguage(161))
                    DateBox.Focus()
                End If
            End If
        Else
            If Not Permission.Edit Then
                MsgBox(getLanguage(366), vbExclamation + msgBoxAlignment(), getLanguage(161)) : Exit Sub
            End If
            If MessageQuestionUpdate() = vbYes Then
                P(0).Value = Val(BtnSave.Tag)
                If executeProcedure("P_" & Table & "_Upd", P.ToArray) Then
                    MsgBox(getLanguage(170), vbInformation + msgBoxAlignment(), getLanguage(114))
                Else
                    MsgBox(getLanguage(174), vbExclamation + msgBoxAlignment(), getLanguage(161))
                    DateBox.Focus()
                End If
            End If
        End If
    End Sub

    ' Whether a document may be saved at its date: the trial limit, a date moved to another day put after the entries of that day, the date limits.
    Protected Function DateAllowed() As Boolean
        If Not CheckActiveAndCountEntries() Then Return False
        If Not ClsOption.GetOptionScalar(OptionField.Allow_Change_Datime_Of_The_Payment_Entry) Then If Not dateTime = DateBox.Value Then ClsDb.CheckLastTimeEntryOfDay(DateBox.Value)
        Return Permission.GetPermissionExceedDateDaily(DateBox.Value)
    End Function

    ' No document at the number asked for: the last one, or a new one.
    Protected Sub NotFound()
        MsgBox(getLanguage(178), vbExclamation + msgBoxAlignment(), getLanguage(161))
        Dim LastId As Integer = Val(TxtRecordNum.Text)
        TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
        If Val(TxtRecordNum.Text) > 0 And Not Val(TxtRecordNum.Text) = LastId Then
            ReadMoveId = 0
            ReadData()
        Else
            NewRecord()
        End If
    End Sub

    ''' <summary>
    ''' The buttons for the document shown: True when it is a stored one. A cancelled document stays
    ''' as it is; a confirmed one is not confirmed again.
    ''' </summary>
    Protected Function RecordState() As Boolean
        Dim CurrentCount As Integer = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
        Dim Saved As Boolean = Not TxtRecordNum.Text = "+" AndAlso Val(TxtRecordNum.Text) <= CurrentCount
        BtnBack.Enabled = Not TxtRecordNum.Text = "1" Or CurrentCount = 0
        BtnFirst.Enabled = BtnBack.Enabled
        BtnNext.Enabled = Not Val(TxtRecordNum.Text) = CurrentCount Or CurrentCount = 0
        BtnLast.Enabled = BtnNext.Enabled
        BtnDelete.Enabled = Saved And Not BtnLock.Tag
        BtnLock.Enabled = Saved
        If BtnCancel IsNot Nothing Then
            BtnCancel.Enabled = Saved And Not BtnCancel.Tag
            BtnSave.Enabled = Not BtnCancel.Tag
        End If
        If BtnConfirm IsNot Nothing Then BtnConfirm.Enabled = Saved And Not BtnConfirm.Tag And Not CBool(If(BtnCancel?.Tag, False))
        BtnSave.Text = IIf(Saved, getLanguage(51), getLanguage(48))
        BtnLock.Text = IIf(BtnLock.Tag, getLanguage(348), getLanguage(347))
        Tip.SetToolTip(TxtRecordNum, BtnSave.Tag)
        Return Saved
    End Function

    ' The count of the documents the user may read, locked ones only with the right 2005.
    Protected Sub CountRecords(ByVal KindField As String)
        LblRecordCount.Text = "/" & getRecordCountTable(Table, "ID", Identities, "Branch_ID = @0 AND " & KindField & " = @1" &
                                                        IIf(Permission.GetPermissionScalar(currentLoginUserId, 2005, currentLoginBranchId), "", " AND Lock_Status = 0"), {currentLoginBranchId, Kind})
    End Sub

    Private Sub LblRecordCount_Resize(sender As Object, e As EventArgs) Handles LblRecordCount.Resize
        If Frm.Visible Then
            LblRecordCount.Left = BtnNext.Left - LblRecordCount.Width - 6
            TxtRecordNum.Left = LblRecordCount.Left - TxtRecordNum.Width - 6
            BtnBack.Left = TxtRecordNum.Left - BtnBack.Width - 6
            BtnFirst.Left = BtnBack.Left - BtnFirst.Width - 6
        End If
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        If TxtRecordNum.Text = "+" Then
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            ReadData()
        ElseIf Val(TxtRecordNum.Text) > 1 Then
            TxtRecordNum.Text = Val(TxtRecordNum.Text) - 1
            ReadData()
        End If
    End Sub

    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        If Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) > 0 Then
            TxtRecordNum.Text = 1
            ReadData()
        End If
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        If Val(TxtRecordNum.Text) < Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) Then
            TxtRecordNum.Text = Val(TxtRecordNum.Text) + 1
            ReadData()
        End If
    End Sub

    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        If Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) > 0 Then
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            ReadData()
        End If
    End Sub

    Private Sub TxtRecordNum_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRecordNum.KeyPress
        filterNumberOnly(sender, e, False, "")
        If Asc(e.KeyChar) = 13 AndAlso Val(TxtRecordNum.Text) > 0 Then ReadData()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If Not Permission.Delete Then
            MsgBox(getLanguage(367), vbExclamation + msgBoxAlignment(), getLanguage(161))
        ElseIf MessageQuestionDelete() = vbYes Then
            Dim Parameters(0) As SqlParameter
            Parameters(0) = New SqlParameter("@Id", Val(BtnSave.Tag))
            If executeProcedure("P_" & Table & "_Del", Parameters) Then
                MsgBox(getLanguage(170), vbInformation + msgBoxAlignment(), getLanguage(114))
                NewRecord()
            Else
                MsgBox(getLanguage(177), vbExclamation + msgBoxAlignment(), getLanguage(161))
                DateBox.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lock (and unlock), confirm and cancel each set one state of the document shown, kept in the
    ''' Tag of its button.
    ''' </summary>
    Private Sub BtnState_Click(sender As Object, e As EventArgs) Handles BtnLock.Click, BtnConfirm.Click, BtnCancel.Click
        Dim Allowed As Boolean = IIf(sender Is BtnLock, Permission.Edit, IIf(sender Is BtnConfirm, Permission.Other, Permission.Cancel))
        If Not Allowed Then
            MsgBox(getLanguage(364), vbExclamation + msgBoxAlignment(), getLanguage(161)) : Exit Sub
        End If
        If MessageQuestionUpdate() <> vbYes Then Exit Sub
        Dim Column As String = IIf(sender Is BtnLock, "Lock_Status", IIf(sender Is BtnConfirm, "Confirm_Status", "Cancel_Status"))
        If executeUpdateFieldProcedure(Val(BtnSave.Tag), Table, Column, Not CBool(sender.Tag)) Then
            sender.Tag = Not CBool(sender.Tag)
            MsgBox(getLanguage(170), vbInformation + msgBoxAlignment(), getLanguage(114))
        Else
            MsgBox(getLanguage(174), vbExclamation + msgBoxAlignment(), getLanguage(161))
        End If
        RecordState()
    End Sub

    ''' <summary>
    ''' The information of the document shown: Source (its rows as d, with R_UID, the remittance's
    ''' general number) with its date, number and kind fields.
    ''' </summary>
    Protected Sub ShowInformation(ByVal Source As String, ByVal DateField As String, ByVal NoField As String, ByVal KindField As String)
        If Val(BtnSave.Tag) = 0 Then Exit Sub
        Dim Information As New FrmMovementInformation
        With Information
            .TableName = "(SELECT d.*, b.Branch_Name, u.Login_Name, e.ID AS Entry_ID FROM " & Source & " JOIN Tb_Branches b ON b.ID = d.Branch_ID " &
                         "LEFT JOIN Tb_Users u ON u.ID = d.User_ID LEFT JOIN Tb_AccEntry e ON e.KindEntry = d." & KindField & " AND e.MoveID = d.ID) AS M"
            .MovementId = Val(BtnSave.Tag)
            .Fields.DateTime = DateField
            .Fields.No = NoField
            .Fields.Branch = "Branch_Name"
            .Fields.User = "Login_Name"
            .Fields.Lock = "Lock_Status"
            .Fields.Cancel = IIf(BtnCancel Is Nothing, "", "Cancel_Status")
            .Fields.Confirm = IIf(BtnConfirm Is Nothing, "", "Confirm_Status")
            .Fields.Entry_ID = "Entry_ID"
            .AddExtraField(getLanguage(707), "R_UID")
            .ShowDialog()
        End With
    End Sub

    ' 1 for a commission taken by us, -1 for one paid by us, 0 for none.
    Friend Shared Function CommSign(ByVal CommId As Object) As Integer
        Dim DT As DataTable = ClsDb.GetDataTable("Tb_CommissionsDefined", "Commision_Type", "ID = @0", "", {Val(CommId)})
        If DT.Rows.Count = 0 Then Return 0
        Return IIf(DT(0)(0) = 0, 1, -1)
    End Function

    ' The account of the box or label the menu was opened on.
    Private Function MenuAccount() As Integer
        Dim Source As Control = CMnuAccount.SourceControl
        Return If(TypeOf Source Is ComboBox, Val(CType(Source, ComboBox).SelectedValue), Val(Source.Tag))
    End Function

    Private Sub CMnuAccount_Opening(sender As Object, e As CancelEventArgs) Handles CMnuAccount.Opening
        CMnuCard.Enabled = MenuAccount() > 0
        CMnuLedger.Enabled = CMnuCard.Enabled
        CMnuBalance.Enabled = CMnuCard.Enabled
    End Sub

    Private Sub CMnuCard_Click(sender As Object, e As EventArgs) Handles CMnuCard.Click
        Dim objPermission As New ClsPermission(Val(currentLoginUserId), FormTypeValue.To_Clients, Val(currentLoginBranchId))
        If Not objPermission.Read Then
            MsgBox(getLanguage(364), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161)) : Exit Sub
        End If
        With New FrmAccountsCard
            .AccountId = MenuAccount()
            .ShowDialog()
        End With
    End Sub

    Private Sub CMnuLedger_Click(sender As Object, e As EventArgs) Handles CMnuLedger.Click
        Dim objPermission As New ClsPermission(Val(currentLoginUserId), FormTypeValue.Ledger_Clients, Val(currentLoginBranchId))
        If Not objPermission.Read Then
            MsgBox(getLanguage(364), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161)) : Exit Sub
        End If
        With New FrmLedgerAccount(objPermission)
            OneRow(.CmbAccount, MenuAccount(), CMnuAccount.SourceControl.Text)
            .MdiParent = FrmMain
            .Show()
        End With
    End Sub

    Private Sub CMnuBalance_Click(sender As Object, e As EventArgs) Handles CMnuBalance.Click
        With FrmBalance
            .AccountId = MenuAccount()
            .TxtAccount.Text = CMnuAccount.SourceControl.Text
            .ShowDialog()
        End With
    End Sub

    ' The wages of remittances, which the commissions follow.
    Protected Sub ShowWages()
        Dim Wages As New FrmRemittanceWages
        Wages.ShowDialog()
    End Sub

    Private Sub Frm_Activated(sender As Object, e As EventArgs)
        normalFormWindowState()
    End Sub

    ' What is typed in and not saved is lost only when the user agrees.
    Private Sub Frm_FormClosing(sender As Object, e As FormClosingEventArgs)
        If Val(BtnSave.Tag) = 0 AndAlso Unsaved() Then
            If MsgBox(getLanguage(936), vbYesNo + vbQuestion + msgBoxAlignment(), getLanguage(162)) = vbNo Then
                If e IsNot Nothing Then e.Cancel = True
                Exit Sub
            End If
        End If
        Frm.Dispose()
    End Sub

    Private Sub Frm_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            If MessageQuestionCloseWindows() = vbYes Then Frm_FormClosing(Nothing, Nothing)
        End If
    End Sub

End Class
