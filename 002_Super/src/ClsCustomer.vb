Imports System.Data.SqlClient

''' <summary>
''' Customers (senders and beneficiaries) are the cards of Tb_CardInfo.
''' </summary>
Public Class ClsCustomer

    ''' <summary>
    ''' Resolves the name typed in the combo to its card: the combo is bound to the cards of that
    ''' name (id, value, Card_Address, Card_Mob1), the first one selected. With none the typed
    ''' name stays and SelectedValue is Nothing.
    ''' </summary>
    Public Shared Sub SetCustomerInComboBox(ByVal Cmb As ComboBox)
        Dim Name As String = Cmb.Text
        Dim Cmd As New SqlCommand("SELECT ID AS id, F_Name + ' ' + L_Name AS value, Card_Address, Card_Mob1 FROM Tb_CardInfo " &
                                  "WHERE UPPER(F_Name + ' ' + L_Name) = UPPER(@Name) ORDER BY ID", ClsDb.Connect)
        Cmd.Parameters.AddWithValue("@Name", Name.Trim)
        Dim Dt As DataTable = ClsDb.FillTable(Cmd)
        Cmb.DataSource = Dt
        Cmb.DisplayMember = "value"
        Cmb.ValueMember = "id"
        If Dt.Rows.Count = 0 Then Cmb.Text = Name
    End Sub

End Class
