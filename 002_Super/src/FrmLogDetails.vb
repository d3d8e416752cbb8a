' Shows the details of one log entry. On load it sets the form and list captions from getLanguage,
' runs the stored procedure P_Generate_LogFile_Details with the public Log_ID and Move_Kind, and
' fills DSet. It then calls one loader chosen by Move_Kind, and some kinds first set the form
' height to 319. Callers must set the public fields before the form loads.
Partial Public Class FrmLogDetails
    Public Log_ID As Integer
    Public Move_Kind As Integer
    Public Operation_Kind As Integer
    Public LogDate As DateTime
    Dim DSet As New DataSet
    Dim SqlAdapter As SqlClient.SqlDataAdapter
    Private Sub FrmLogDetails_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
    Private Sub FrmLogDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub
    Private Sub FrmLogDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = getLanguage(114)
        GroupBox1.Text = getLanguage(849)
        GroupBox2.Text = getLanguage(850)
        LstInfoBefore.Columns(0).Text = getLanguage(113)
        LstInfoBefore.Columns(1).Text = getLanguage(286)
        LstInfoAfter.Columns(0).Text = getLanguage(113)
        LstInfoAfter.Columns(1).Text = getLanguage(286)
        ' Both parameters come from the public fields; if a caller never sets them, they are sent
        ' as 0.
        Dim Cmd = New SqlClient.SqlCommand("P_Generate_LogFile_Details", ClsDb.Connect())
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.Parameters.AddWithValue("@Log_ID", Log_ID)
        Cmd.Parameters.AddWithValue("@Move_Kind", Move_Kind)
        SqlAdapter = New SqlClient.SqlDataAdapter(Cmd)
        SqlAdapter.Fill(DSet)
        If DSet.Tables.Count >= 0 Then
            ' A Move_Kind with no Case, for example 11, calls no loader, so the lists keep only
            ' their captions.
            Select Case Move_Kind
                Case 5, 6, 7
                    Load_Payment_Receipt_Daily()
                Case 8, 9
                    Load_Entry_Beginign()
                Case 10
                    Me.Height = 319
                    Load_Settelemnt()
                Case 4001, 4002, 4003, 4004, 4005, 4006
                    Load_ExchangeInvoices()
                Case 6505, 6510
                    Me.Height = 319
                    Load_Remittance_Receipt_Bank()
                Case 6507, 6508, 6509
                    Me.Height = 319
                    Load_Remittance_Paid_Redirect()
            End Select
        End If
    End Sub
End Class
