' Reads a branch-level boolean option: GetOptionScalar looks up the option number under the
' options record of the current login branch and converts the stored value to Boolean.
Imports System.Data.SqlClient

Public Class ClsOption

    Public Enum Optionsoftwarecode
        NotificationClosing = 1
        NotificationSaving = 2
        NotificationEdit = 3
        NotificationDelete = 4
    End Enum

    '#Access_Right_#DONE_OPTION_------------------------------------------------------------  
    Public Shared Function GetOptionScalar(ByVal OptionNo As Integer) As Boolean
        Dim Query1 As SqlCommand
        Dim ReadValue As Boolean
        Query1 = New SqlCommand("SELECT Option_Value FROM Tb_Options_Details WHERE Parent_ID = " & _
                                "(SELECT ID FROM Tb_Options WHERE Branch_ID = " & currentLoginBranchId & ")" & _
                                " AND Option_Number = " & OptionNo, ClsDb.Connect)
        ' No matching row yields False; otherwise the command runs a second time to read the
        ' value.
        If Query1.ExecuteScalar Is Nothing Then
            ReadValue = False
        Else
            ReadValue = CBool(Query1.ExecuteScalar)
        End If
        Return ReadValue
    End Function

End Class
