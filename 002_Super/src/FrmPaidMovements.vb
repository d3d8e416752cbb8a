' Shows one remittance's summary and the payment movements recorded against it, and lets the user
' open the detail form for any movement. The constructor stores the remittance id. The Load
' handler uses that id to fill the summary labels from Viw_Rem_ReadyToPay and to bind the grid to
' rows from Viw_Rem_Paid. Double-clicking a grid row opens a detail form chosen by that row's kind
' value.
Imports SuperC
Public Class FrmPaidMovements

    ''' <summary>
    ''' A value of zero means nothing is loaded: Load skips both queries and leaves the labels and
    ''' the grid empty.
    ''' </summary>
    Private GeneralId As Int64 = 0
  
    ''' <summary>
    ''' The id has to be stored here, before Load runs, because Load builds both query filters from
    ''' it.
    ''' </summary>
    Sub New(ByVal GenId As Int64)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        GeneralId = GenId
        
    End Sub

    Private Sub FrmPaidMovements_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        normalFormWindowState()
    End Sub

    Private Sub FrmPaidMovements_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub FrmPaidMovements_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            ' Escape disposes the form directly rather than calling Close.
            Me.Dispose()
        End If
    End Sub

    Private Sub FrmPaidMovements_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(790)
        GrpRemitInformation.Text = getLanguage(708)
        Label28.Text = getLanguage(707)
        Label30.Text = getLanguage(52)
        Label32.Text = getLanguage(90)
        Label34.Text = getLanguage(529)
        Label38.Text = getLanguage(710)
        Label42.Text = getLanguage(779)
        Label1.Text = getLanguage(785)
        Label36.Text = getLanguage(709)

        ColDate.HeaderText = getLanguage(52)
        ColOperate.HeaderText = getLanguage(152)
        ColCurrency.HeaderText = getLanguage(321)
        ColAmount.HeaderText = getLanguage(79)
        ColAccount.HeaderText = getLanguage(47)
        ColBranch.HeaderText = getLanguage(385)
        ColUser.HeaderText = getLanguage(386)

        ' The grid's amount and date columns use the same number and date formats as the summary
        ' labels, so both show matching text.
        ColAmount.DefaultCellStyle.Format = Super.getFormatNumber(False)
        ColDate.DefaultCellStyle.Format = ClsSetting.DateFormat
        DgvPaids.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()

        If GeneralId > 0 Then

            ' ISNULL turns missing totals into 0, so the Format calls below always receive a
            ' number instead of DBNull.
            Dim Dt = ClsDb.GetDataTable("Viw_Rem_ReadyToPay", "R_UID, R_Date, " & _
                                  "Account_ID_IN, In_Acc_No, In_Acc_Name, " & _
                                  "Branch_ID, Branch_Name, " & _
                                  "ISNULL(Total_NoneDelivery, 0) AS Total_NoneDelivery, " & _
                                  "ISNULL(Total_Paid, 0) AS Total_Paid, " & _
                                  "ISNULL(DeserveAmount, 0) AS DeserveAmount, " & _
                                  "Currency_ID_Out, Out_currency_name ", "R_UID=" & GeneralId, "")

            ' When no remittance row matches, the labels keep their designer text, but the grid
            ' below is still queried and bound.
            If Dt.Rows.Count > 0 Then

                LblRemitGeneralNo.Text = Dt(0).Item("R_UID")
                LblRemitDate.Text = Format(Dt(0).Item("R_Date"), ClsSetting.DateFormat)

                ' Each Tag keeps the record's id next to its display text, so other code can reach
                ' the id without parsing the label.
                LblRemitReceiptAccount.Tag = Dt(0).Item("Account_ID_IN")
                LblRemitReceiptAccount.Text = Dt(0).Item("In_Acc_No") & " " & Dt(0).Item("In_Acc_Name")

                LblRemitFromBranch.Tag = Dt(0).Item("Branch_ID")
                LblRemitFromBranch.Text = Dt(0).Item("Branch_Name")

                LblRemitCurrency.Tag = Dt(0).Item("Currency_ID_Out")
                LblRemitCurrency.Text = Dt(0).Item("Out_currency_name")

                LblRemitAmount.Text = Format(Dt(0).Item("Total_NoneDelivery"), getFormatNumber(False))
                LblRemitTotalPaid.Text = Format(Dt(0).Item("Total_Paid"), getFormatNumber(False))
                LblRemitRemainder.Text = Format(Dt(0).Item("DeserveAmount"), getFormatNumber(False))

            End If

            ' The account number and name are joined in SQL into a single Paid_Account column for
            ' display.
            Dim Dt2 = ClsDb.GetDataTable("Viw_Rem_Paid", "ID, P_Kind, Operate_Title, " & _
                                   "Branch_ID, Branch_Name, Paid_Date, " & _
                                   "Paid_Currency_ID, Paid_currency_name, " & _
                                   "Paid_Account_ID, Acc_No+' '+Acc_Name AS Paid_Account, " & _
                                   "Total_Paid_Amount, Login_Name", "R_UID=" & GeneralId, "")
            DgvPaids.DataSource = Dt2

        End If

    End Sub
    Private Sub DgvPaids_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DgvPaids.CellDoubleClick

        ' A RowIndex of -1 is the header row, and Val gives 0 for an empty or non-numeric id, so
        ' neither case opens a form.
        If e.RowIndex >= 0 AndAlso Val(DgvPaids.Rows(e.RowIndex).Cells("ColId").Value) > 0 Then

            Dim Frm As Form = Nothing

            Dim Id As Integer = CType(DgvPaids.Rows(e.RowIndex).Cells("ColId").Value, Integer)
            Dim Kind As Double = Val(DgvPaids.Rows(e.RowIndex).Cells("ColKind").Value)

            Dim PrmGrd As ClsPermission
            ' Each kind pairs a permission code with a form. For example, kind 77 loads permission
            ' 6508 for the current user and branch and opens FrmDepositRemit. Any kind other than
            ' 76, 77 or 78 leaves Frm as Nothing.
            Select Case Kind
                Case 76
                    PrmGrd = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 6507, Val(currentLoginBranchId))
                    Frm = New FrmPaidRemit(Id, PrmGrd)
                Case 77
                    PrmGrd = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 6508, Val(currentLoginBranchId))
                    Frm = New FrmDepositRemit(Id, PrmGrd)
                Case 78
                    PrmGrd = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 6509, Val(currentLoginBranchId))
                    Frm = New FrmRedirectRemit(Id, PrmGrd)
            End Select

            If Not Frm Is Nothing Then
                With Frm
                    ' The detail form opens as a non-modal MDI child of FrmMain, so this list
                    ' stays open behind it.
                    .MdiParent = FrmMain
                    .Show()
                End With
            End If

        End If
    End Sub

End Class
