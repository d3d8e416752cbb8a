' Lists the materials of one parent group with their minimum and maximum quantities, lets the user
' edit those two columns and writes them back to Tb_Material. The constructor fills the grid and
' stores the loaded row count in LblCount, while Load only sets captions, number formats and row
' colours. When a Min or Max cell is edited, its text box is hooked to key filtering and number
' formatting handlers. Save runs one parameterised UPDATE per grid row on a single command and
' compares the summed affected rows with the count kept in LblCount.
Imports System.Data.SqlClient
Public Class FrmMaterialsBalanceRange
    Public Sub New(ByVal GroupId As Long)
        InitializeComponent()
        
        ' Selects only materials whose MaterialParent equals GroupId; a group with no children
        ' gives an empty table, no rows and a count of 0.
        Dim dtProduct As DataTable = ClsDb.GetDataTable("Tb_Material", "Id, MaterialName, MaterialUnit1, MaterialMin, MaterialMax", "MaterialParent = " & GroupId, "")
        LblCount.Text = 0
        For i = 0 To dtProduct.Rows.Count - 1
            DgvDetails.Rows.Add()
            With DgvDetails.Rows(DgvDetails.Rows.Count - 1)
                .Cells("ColId").Value = dtProduct(i).Item("Id")
                .Cells("ColMaterial").Value = dtProduct(i).Item("MaterialName")
                .Cells("ColUnit1").Value = dtProduct(i).Item("MaterialUnit1")
                .Cells("ColMin").Value = dtProduct(i).Item("MaterialMin")
                .Cells("ColMax").Value = dtProduct(i).Item("MaterialMax")
            End With
        Next
        ' BtnSave_Click reads this label back with Val, so it must keep holding the number of
        ' loaded rows.
        LblCount.Text = DgvDetails.Rows.Count
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then Me.Dispose()
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(960)
        Label1.Text = getLanguage(60)
        ColMaterial.HeaderText = getLanguage(888)
        ColUnit1.HeaderText = getLanguage(889)
        ColMin.HeaderText = getLanguage(122)
        ColMax.HeaderText = getLanguage(123)
        BtnSave.Text = getLanguage(48)

        ColMin.DefaultCellStyle.Format = getFormatNumber()
        ColMax.DefaultCellStyle.Format = getFormatNumber()
        DgvDetails.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()
    End Sub

    ''' <summary>
    ''' An empty handler stops the grid from showing its default error dialog when a typed value
    ''' cannot be stored in a cell.
    ''' </summary>
    Private Sub DgvDetails_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvDetails.DataError

    End Sub
    Private Sub DgvDetails_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvDetails.EditingControlShowing
        ' The grid reuses its editing control across cells, so handlers are removed before being
        ' added to keep each from being attached twice.
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColMin Or
            DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColMax Then
            RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            RemoveHandler DirectCast(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
            AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            AddHandler DirectCast(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
        End If
    End Sub
    ''' <summary>
    ''' The column is checked again because the same text box may later edit other columns while
    ''' still carrying these handlers.
    ''' </summary>
    Private Sub TextColumn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColMin Or
            DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColMax Then
            setFormatNumber(sender)
        End If
    End Sub
    Private Sub TextColumn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColMin Or
            DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColMax Then
            ' Limits the editor to five characters, for example 99999.
            DirectCast(sender, TextBox).MaxLength = 5
            filterNumberOnly(sender, e, True)
        End If
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim query = "UPDATE Tb_Material SET MaterialMin = @Min, MaterialMax = @Max WHERE Id = @Id", sqlComm As SqlCommand, res As Integer
        sqlComm = New SqlCommand(query, ClsDb.Connect())
        For i = 0 To DgvDetails.RowCount - 1
            ' The one command is reused, so the previous row's parameters are cleared before each
            ' row is bound by its Id.
            sqlComm.Parameters.Clear()
            sqlComm.Parameters.AddWithValue("@Min", getNumber(DgvDetails("ColMin", i).Value))
            sqlComm.Parameters.AddWithValue("@Max", getNumber(DgvDetails("ColMax", i).Value))
            sqlComm.Parameters.AddWithValue("@Id", DgvDetails("ColId", i).Value)
            ' Sums affected rows: with 12 rows loaded and every Id found, res ends at 12.
            res += sqlComm.ExecuteNonQuery()
        Next
        If res = 0 Then
            MsgBox(getLanguage(172), vbOKOnly + vbExclamation + msgBoxAlignment, getLanguage(161))
        Else
            ' Reports res against the loaded count, such as 12 and 12; a res above the count shows
            ' no message.
            If res <= Val(LblCount.Text) Then
                MsgBox(getLanguage(170) & vbCrLf & res & " " & getLanguage(734) & " " & LblCount.Text, vbOKOnly + vbInformation + msgBoxAlignment, getLanguage(114))
            End If
        End If
    End Sub
End Class
