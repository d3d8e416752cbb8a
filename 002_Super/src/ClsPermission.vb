' Holds a user's rights on one object in one branch and runs server-side checks that gate entries.
' The constructor that takes ids fills the seven flags from the F_LoadUser_Obj_Permssions
' function, and GetPermissionObject wraps that constructor. The other instance methods do not use
' the flags. The balance, date and price checks send the current login branch and user to a stored
' procedure or scalar function, and show a localized warning through getLanguage when they refuse
' or caution.
Imports System.Data.SqlClient

Public Class ClsPermission

#Region "Fields"

    ''' <summary>
    ''' All flags start False, so the parameterless constructor, or an object built when no row
    ''' matches, denies everything.
    ''' </summary>
    Public Read As Boolean = False
    Public Insert As Boolean = False
    Public Edit As Boolean = False
    Public Delete As Boolean = False
    Public Cancel As Boolean = False
    Public Print As Boolean = False
    Public Other As Boolean = False

#End Region

#Region "Methods"

    Public Sub New()


    End Sub

    ''' <summary>
    ''' Runs the query once at construction; with no rows the flags keep their False defaults.
    ''' </summary>
    Public Sub New(ByVal UserId As Integer, ByVal ObjectId As Integer, ByVal BranchId As Integer)

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''   Initial ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim Da As SqlDataReader = New SqlCommand("SELECT * " & _
                                                 "FROM F_LoadUser_Obj_Permssions" & _
                                                 "(" & UserId & ", " & ObjectId & ", " & BranchId & ")", ClsDb.Connect).ExecuteReader()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '### Access Right ##########################################################################################################

        While Da.Read
            ' Each row overwrites every flag, so when there are several rows the last one wins; a
            ' NULL column counts as False.
            Me.Read = IIf(Da("Permission_Read") Is DBNull.Value, False, Da("Permission_Read"))
            Me.Insert = IIf(Da("Permission_Insert") Is DBNull.Value, False, Da("Permission_Insert"))
            Me.Edit = IIf(Da("Permission_Edit") Is DBNull.Value, False, Da("Permission_Edit"))
            Me.Delete = IIf(Da("Permission_Delete") Is DBNull.Value, False, Da("Permission_Delete"))
            Me.Cancel = IIf(Da("Permission_Cancel") Is DBNull.Value, False, Da("Permission_Cancel"))
            Me.Print = IIf(Da("Permission_Print") Is DBNull.Value, False, Da("Permission_Print"))
            Me.Other = IIf(Da("Permission_Other") Is DBNull.Value, False, Da("Permission_Other"))
        End While

        Da.Close()

    End Sub

    ''' <summary>
    ''' Returns only the read right. ExecuteScalar takes the first row's value, and when there is no
    ''' row the Nothing result converts to False.
    ''' </summary>
    Public Function GetPermissionScalar(ByVal UserId As Integer, ByVal ObjectId As Integer, ByVal BranchId As Integer) As Boolean

        Dim Query As SqlCommand
        Dim ReadValue As Boolean

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''   Initial ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Query = New SqlCommand("SELECT Permission_Read" & _
                               " FROM F_LoadUser_Obj_Permssions" & _
                               "(" & UserId & ", " & ObjectId & ", " & BranchId & ")", ClsDb.Connect)

        ReadValue = Query.ExecuteScalar

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' ### Access Right ##########################################################################################################

        Return ReadValue

    End Function

    Public Function GetPermissionExceedBalance(ByVal AccountId As Integer, ByVal CurrencyId As Integer,
                                            ByVal Amount As Double) As Boolean

        Dim Cmd As SqlCommand = New SqlCommand("P_Checkup_AccountBalance_Exceed", ClsDb.Connect)
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.Parameters.AddWithValue("@Account_ID", AccountId)
        Cmd.Parameters.AddWithValue("@Currency_ID", CurrencyId)
        Cmd.Parameters.AddWithValue("@Amount", Amount)
        Cmd.Parameters.AddWithValue("@Branch_ID", currentLoginBranchId)
        Cmd.Parameters.AddWithValue("@User_ID", currentLoginUserId)
        Cmd.Parameters.Add("@Process", SqlDbType.Bit).Direction = ParameterDirection.Output
        Cmd.ExecuteScalar()

        If Cmd.Parameters("@Process").Value Then
            Return True
        Else
            MsgBox(getLanguage(371), MsgBoxStyle.Exclamation + msgBoxAlignment(), _
                   getLanguage(161))
            Return False
        End If

    End Function

    ''' <summary>
    ''' The date is sent as a yyyy/MM/dd literal formatted with the invariant culture, so the text
    ''' does not depend on regional settings. Codes 1, 3 and 4 allow the entry, with 3 and 4 after a
    ''' warning. Code 2 warns and refuses, and any other result refuses without a message.
    ''' </summary>
    Public Function GetPermissionExceedDateDaily(ByVal InputDate As Date) As Boolean

        Dim Query As New SqlCommand("SELECT dbo.F_Checkup_EntryDate('" & InputDate.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "', " & _
                                    currentLoginBranchId & ", " & currentLoginUserId & ")", ClsDb.Connect)

        Select Case Query.ExecuteScalar
            Case 1
                'Entry completly exceed the date or the operator user are not observe the operation date accurately
                Return True
            Case 2
                'Entry partial exceed the date
                MsgBox(getLanguage(372), MsgBoxStyle.Exclamation + msgBoxAlignment(), _
                getLanguage(161))
                Return False
            Case 3
                'Entry on non-working day
                MsgBox(getLanguage(868), MsgBoxStyle.Exclamation + msgBoxAlignment(), _
                getLanguage(161))
                Return True
            Case 4
                MsgBox(getLanguage(869), MsgBoxStyle.Exclamation + msgBoxAlignment(), _
                getLanguage(161))
                Return True
            Case Else
                Return False
        End Select

    End Function

    Public Function GetPermissionExceedPrice(ByVal CurrencyFrom As Integer, ByVal CurrencyTo As Integer, ByVal Price As Double, _
                          ByVal AccountId As Integer) As Boolean

        Dim Cmd As SqlCommand = New SqlCommand("P_Checkup_Exchange_Rate_Limit", ClsDb.Connect)
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.Parameters.AddWithValue("@FromCurrency", CurrencyFrom)
        Cmd.Parameters.AddWithValue("@ToCurrency", CurrencyTo)
        Cmd.Parameters.AddWithValue("@Rate", Price)
        Cmd.Parameters.AddWithValue("@BranchId", currentLoginBranchId)
        Cmd.Parameters.AddWithValue("@AccountId", AccountId)
        Cmd.Parameters.AddWithValue("@UserId", currentLoginUserId)
        Cmd.Parameters.Add("@CheckupResult", SqlDbType.Bit).Direction = ParameterDirection.Output
        Cmd.ExecuteScalar()

        If Cmd.Parameters("@CheckupResult").Value Then
            Return True
        Else
            MsgBox(getLanguage(495), MsgBoxStyle.Exclamation + msgBoxAlignment(), _
                   getLanguage(161))
            Return False
        End If

    End Function

    ''' <summary>
    ''' Shared shortcut that builds and returns a loaded instance, the same as calling the
    ''' three-argument constructor.
    ''' </summary>
    Public Shared Function GetPermissionObject(ByVal UserId As Integer, ByVal ObjectId As Integer, ByVal BranchId As Integer) As ClsPermission

        Dim ClsPermission As New ClsPermission(UserId, ObjectId, BranchId)
        Return ClsPermission

    End Function

#End Region

End Class
