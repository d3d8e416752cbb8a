' Shows the details of one movement record in a two-column list. The caller sets TableName, Fields
' and MovementId, and may call AddExtraField, all before the form loads. Load then builds a column
' list from those settings, reads the row whose ID equals MovementId, and fills LstInfo with
' label/value pairs. Lock, Cancel and Confirm must be strings, because they are trimmed, and an
' empty one leaves that column out. Entry_ID is left out only when it is Nothing.
Imports System.Windows.Forms

Public Class FrmMovementInformation

#Region "Locals"

    ''' <summary>
    ''' Column names in TableName that Load reads for each standard value.
    ''' </summary>
    Public Structure FieldName
        Public DateTime As String
        Public No As String
        Public Branch As String
        Public User As String
        Public Lock As String
        Public Cancel As String
        Public Confirm As String
        Public Entry_ID As String
    End Structure

    Private Structure TypeExtraFields
        Public FieldTitle As String
        Public FieldName As String
    End Structure

#End Region

#Region "Dll's"

    Public MovementId As Integer
    Public TableName As String
    Public Fields As FieldName
    ''' <summary>
    ''' Extra label/column pairs, shown in the order they were added. Nothing until the first
    ''' AddExtraField call.
    ''' </summary>
    Private ExtraFields() As TypeExtraFields

#End Region

#Region "Functions & Sub's"

    Public Sub AddExtraField(ByVal ColumnTitle As String, ByVal ColumnName As String)

        Dim ExtraField As New TypeExtraFields
        ExtraField.FieldTitle = ColumnTitle
        ExtraField.FieldName = ColumnName

        ' Each call grows the array by one. ReDim with upper bound equal to the old length gives
        ' old length plus one, so with two fields already stored the new one goes at index 2.
        If ExtraFields Is Nothing Then
            ReDim Preserve ExtraFields(0)
        Else
            ReDim Preserve ExtraFields(ExtraFields.Length)
        End If

        ExtraFields(ExtraFields.Length - 1) = ExtraField
    End Sub

#End Region

#Region "Form"

    Private Sub FrmMovementInformation_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    Private Sub FrmMovementInformation_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub FrmMovementInformation_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Icon = FrmMain.Icon
        Text = getLanguage(341)
        LstInfo.Columns(0).Text = getLanguage(113)
        LstInfo.Columns(1).Text = getLanguage(286)

        ' Blank names are skipped when the list is joined. "A, B, " has its trailing separator cut
        ' to give "A, B".
        Dim ExtraFieldNames As String = ""
        If ExtraFields IsNot Nothing Then
            For Each F As TypeExtraFields In ExtraFields
                If F.FieldName.Trim.Length > 0 Then ExtraFieldNames &= F.FieldName.Trim & ", "
            Next
            If ExtraFieldNames.Trim.Length > 0 Then ExtraFieldNames = ExtraFieldNames.Remove(ExtraFieldNames.Length - 2)
        End If

        Using Rst As SqlClient.SqlDataReader = ClsDb.GetRecords(TableName, Fields.DateTime & ", " & Fields.No & ", " & Fields.Branch & ", " & Fields.User & IIf(Fields.Lock.Trim.Length = 0, "", ", " & Fields.Lock) & IIf(Fields.Cancel.Trim.Length = 0, "", ", " & Fields.Cancel) & IIf(Fields.Confirm.Trim.Length = 0, "", ", " & Fields.Confirm) & IIf(Fields.Entry_ID Is Nothing, "", ", " & Fields.Entry_ID) & IIf(ExtraFieldNames.Trim.Length = 0, "", ", " & ExtraFieldNames), "ID=" & MovementId, "")
        ' Only the first matching row is read. With no row, the list shows only its column
        ' headers.
        If Rst.HasRows Then
            Rst.Read()
            ' The same DateTime column gives two rows, the date and then a 12-hour time with
            ' AM/PM.
            LstInfo.Items.Add(getLanguage(52)).SubItems.Add(Format(Rst(Fields.DateTime), "dd/MM/yyyy"))
            LstInfo.Items.Add(getLanguage(296)).SubItems.Add(Format(Rst(Fields.DateTime), "hh:mm:ss tt"))
            ' Empty items act as spacer rows between groups.
            LstInfo.Items.Add("")
            LstInfo.Items.Add(getLanguage(83)).SubItems.Add(Rst(Fields.No))
            If Fields.Entry_ID IsNot Nothing Then LstInfo.Items.Add(getLanguage(388)).SubItems.Add(Rst(Fields.Entry_ID))
            ' A cancelled movement shows only the cancelled status, in place of the lock and
            ' confirm state.
            If Fields.Cancel.Trim.Length > 0 AndAlso Not IsDBNull(Rst(Fields.Cancel)) AndAlso Rst(Fields.Cancel) Then ' Cancel movement
                LstInfo.Items.Add(getLanguage(342)).SubItems.Add(getLanguage(343))
            Else ' Lock || Confirm
                Dim LstLock As String = ""
                If Fields.Lock.Trim.Length > 0 Then
                    If Not IsDBNull(Rst(Fields.Lock)) AndAlso Rst(Fields.Lock) Then ' Lock movement
                        LstLock = getLanguage(344)
                    Else ' Unlock
                        LstLock = ""
                    End If
                End If
                Dim LstConfirm As String = ""
                If Fields.Confirm.Trim.Length > 0 Then
                    If Rst(Fields.Confirm) Then
                        LstConfirm = getLanguage(345)
                    Else ' Pending
                        LstConfirm = getLanguage(346)
                    End If
                End If
                ' An unlocked movement leaves the lock part empty, so the status starts with ", ".
                LstInfo.Items.Add(getLanguage(342)).SubItems.Add(LstLock & ", " & LstConfirm)
            End If

            LstInfo.Items.Add("")
            LstInfo.Items.Add(getLanguage(225)).SubItems.Add(Rst(Fields.Branch))
            LstInfo.Items.Add(getLanguage(8)).SubItems.Add(Rst(Fields.User))
            If ExtraFields IsNot Nothing Then
                LstInfo.Items.Add("")
                For Each F As TypeExtraFields In ExtraFields
                    ' Each extra value is read by its column name, in the order the fields were
                    ' added.
                    LstInfo.Items.Add(F.FieldTitle).SubItems.Add(Rst(F.FieldName))
                Next
            End If
        End If
        End Using
    End Sub

#End Region

End Class
