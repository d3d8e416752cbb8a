Imports System.Data.SqlClient
Public Class FrmRemitUnDelivtotal
    ''' <summary>
    ''' Built once per form instance; Val turns a non-numeric login user or branch id into 0 before
    ''' CInt.
    ''' </summary>
    Dim Permission As New ClsPermission(CInt(Val(currentLoginUserId)), 6601, CInt(Val(currentLoginBranchId)))
    ''' <summary>
    ''' Set to True only while Load fills the branch combo.
    ''' </summary>
    Private IsLoading As Boolean = False
    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        ' Stops the preview when the check returns False, so no query runs.
        If Not (CheckActiveAndCountEntries()) Then
            Exit Sub
        End If
        ' Runs on the shared Connect connection with the selected branch and the logged-in user as
        ' parameters.
        Dim Command As New SqlCommand("P_Generate_RemittNoneDev_Total", Connect)
        Command.CommandType = CommandType.StoredProcedure
        ' SelectedValue is the Branch_ID value member that Load sets on the combo.
        Command.Parameters.AddWithValue("@Branch_ID", CmbBranch.SelectedValue)
        Command.Parameters.AddWithValue("@User_ID", currentLoginUserId)
        Dim Data As New DataSet
        Dim Adapt As New SqlDataAdapter(Command)
        ' The adapter opens a closed connection for the fill and then closes it again.
        Adapt.Fill(Data)
        ' The first result set feeds the master rows, which are keyed by ColCurrency_ID.
        DgvResult.DataSource = Data.Tables(0)
        ' A second result set fills the detail template. If the procedure returns only one table,
        ' the template keeps its previous source, which Load set to Nothing.
        If Data.Tables.Count = 2 Then DgvResult.Templates(0).DataSource = Data.Tables(1)
    End Sub
    Private Sub Funds_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        normalFormWindowState()
    End Sub
    Private Sub Funds_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Disposing on close frees the form's resources, so a later open needs a new instance.
        Me.Dispose()
    End Sub
    Private Sub Funds_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form only after the user confirms.
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then Me.Dispose()
        End If
    End Sub
    Private Sub RemitUnDelivtotal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        ' Each caption comes from getLanguage by its numeric key.
        Me.Text = getLanguage(858)
        GroupBox1.Text = getLanguage(72)
        Label4.Text = getLanguage(225)
        BtnPreview.Text = getLanguage(67)
        BtnPrint.Text = getLanguage(250)
        TabPageInformation.Text = getLanguage(755)
        CMnuCard.Text = getLanguage(307) & "..."
        CMnuLedger.Text = getLanguage(25) & "..."
        With DgvResult
            '''''''''Master Column ''''''''''
            .Columns("Colcurrency_name").HeaderText = getLanguage(321)
            .Columns("ColCountRemit").HeaderText = getLanguage(294)
            .Columns("ColExTotal_NoneDelivery").HeaderText = getLanguage(137)
            .Columns("ColExTotal_Paid").HeaderText = getLanguage(779)
            .Columns("ColExDeserveAmount").HeaderText = getLanguage(857)
            ' The format string is built as "{0: " plus the number pattern plus "}", and the same
            ' pattern is used for every amount column in both grids.
            .Columns("ColExTotal_NoneDelivery").FormatString = "{0: " & getFormatNumber(False) & "}"
            .Columns("ColExTotal_Paid").FormatString = "{0: " & getFormatNumber(False) & "}"
            .Columns("ColExDeserveAmount").FormatString = "{0: " & getFormatNumber(False) & "}"
            '''''''''Detail Template Column ''''''''''
            .Templates(0).Columns("ColDAgent_Name").HeaderText = getLanguage(385)
            .Templates(0).Columns("ColDCountRemit").HeaderText = getLanguage(294)
            .Templates(0).Columns("ColDTotal_NoneDelivery").HeaderText = getLanguage(137)
            .Templates(0).Columns("ColDTotal_Paid").HeaderText = getLanguage(779)
            .Templates(0).Columns("ColDDeserveAmount").HeaderText = getLanguage(857)
            .Templates(0).Columns("ColDTotal_NoneDelivery").FormatString = "{0: " & getFormatNumber(False) & "}"
            .Templates(0).Columns("ColDTotal_Paid").FormatString = "{0: " & getFormatNumber(False) & "}"
            .Templates(0).Columns("ColDDeserveAmount").FormatString = "{0: " & getFormatNumber(False) & "}"
        End With
        IsLoading = True
        ' The branch list comes from a function call built as text with the login user id inserted
        ' into it.
        FillCombo(CmbBranch, "F_LoadUser_Branches(" & currentLoginUserId & ", 1005)", "Branch_Name", "Branch_ID", getLanguage(461), 0, "", "")
        IsLoading = False
        ' Both grids are cleared before the relation is set, so no rows show until Preview runs.
        DgvResult.DataSource = Nothing
        DgvResult.Templates(0).DataSource = Nothing
        '''Relation 2 Table'''
        Dim relDetails As New Telerik.WinControls.UI.GridViewRelation(DgvResult.MasterTemplate, Me.GridViewTemplate1)
        relDetails.ParentColumnNames.Add("ColCurrency_ID")
        relDetails.ChildColumnNames.Add("ColDCurrency_ID")
        With DgvResult
            ' Clearing first keeps a single relation if Load runs again.
            .Relations.Clear()
            .Relations.Add(relDetails)
        End With
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click

    End Sub

End Class
