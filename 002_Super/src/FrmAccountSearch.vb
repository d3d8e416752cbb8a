Imports SqlExpressDropList
Public Class FrmAccountSearch
    ''' <summary>
    ''' Caller-set search text passed to FillAccount for filling the result list.
    ''' </summary>
    Public TextSearch As String = ""
    Public WhereSearch As String = ""
    Public Level As Byte = 4
    Public Currency As Integer = 0
    Private Sub FrmAccountSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Dispose()
        End If
    End Sub

    Private Sub FrmAccountSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The list is filled from F_LoadAccountSearchBy, built from the level, currency, login
        ' branch and login user, and each row shows the serial number when it is non-empty (else
        ' the account number), then the name, with ID as value.
        ClsDb.FillAccount(LstResult, TextSearch, "F_LoadAccountSearchBy(" & Level & ", " & Currency & ", " & currentLoginBranchId & ", " & currentLoginUserId & ")", "CASE WHEN LEN(Acc_Serial_No) > 0 THEN + Acc_Serial_No ELSE Acc_No END + ' '+Acc_Name", "ID", WhereSearch)
        ' No match closes the form, and exactly one match returns OK without the user choosing.
        Select Case LstResult.Items.Count
            Case 0
                Close()
            Case 1
                DialogResult = Windows.Forms.DialogResult.OK
        End Select
        Text = getLanguage(46)
    End Sub

    Private Sub FrmAccountSearch_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form is shared: a caller that sets no level, condition or currency searches as on a first use.
        WhereSearch = ""
        Level = 4
        Currency = 0
    End Sub

    Private Sub LstResult_DoubleClick(sender As Object, e As EventArgs) Handles LstResult.DoubleClick
        ' Only a selected row whose ID is above zero confirms the choice.
        If Val(LstResult.SelectedValue) > 0 Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub LstResult_KeyDown(sender As Object, e As KeyEventArgs) Handles LstResult.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter takes the same confirm path as a double-click; neither argument is read.
            LstResult_DoubleClick(Nothing, Nothing)
        End If
    End Sub

End Class
