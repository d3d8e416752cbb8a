' Windows form for entering and browsing gold invoices of one invoice code in the login branch,
' with purchase and sale lines in a grid. Load translates the captions, fills the payment-method
' and line-kind lists, sets formats and images and binds the currency list. It then calls the New
' handler to reset the form and bind the account and gallery lists, and reads a stored invoice
' only after that. The payment method and currency together decide which accounts the account list
' offers, and the on-account method turns that list into a typed search run on Enter. Shown closes
' the form when the branch has no gallery.
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient

Partial Public Class FrmGoldInvoice
    Inherits System.Windows.Forms.Form

#Region "Declare Variables"
    ''' <summary>
    ''' Ids list handed to getRecordCountTable together with the code, branch and lock filter that
    ''' produces the record count.
    ''' </summary>
    Dim Identities As List(Of Long) = New List(Of Long)
    ''' <summary>
    ''' Holds either an empty string or "IsLocked = 0". It is set on each New and appended with AND
    ''' only when it is not empty.
    ''' </summary>
    Dim WhereReadLock As String = ""
    ''' <summary>
    ''' Replaced with a fresh instance on every New.
    ''' </summary>
    Dim CheckData As New ClsCheckData

    ''' <summary>
    ''' Invoice to open after Load; zero or less leaves the form on a new invoice.
    ''' </summary>
    Dim ReadMoveId As Long = 0
    ''' <summary>
    ''' Code value that the record count query filters Tb_Gold_Invoice by, together with the branch.
    ''' </summary>
    Dim InvoiceCode As Integer = 0

    Dim BeginEditMaterialId As Integer = 0
    Dim BeginEditMaterialName As String = ""
    Dim BeginEditMaterialUnit As Byte = 0
    Dim BeginEditIsEnterPress As Boolean = False

#End Region

    ''' <summary>
    ''' Only stores the arguments; all loading waits for the Load event.
    ''' </summary>
    Public Sub New(ByVal Id As Long, ByVal Code As Integer, ByVal Perm As ClsPermission)
        InitializeComponent()
        ReadMoveId = Id
        InvoiceCode = Code
        Permission = Perm
    End Sub

    Private Sub FrmGoldInvoice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(1038)
        Label1.Text = getLanguage(52)
        Label2.Text = getLanguage(132)
        LnkCheck.Text = getLanguage(216)
        Label4.Text = getLanguage(321)
        Label3.Text = getLanguage(47)
        Label10.Text = getLanguage(45)
        Label11.Text = getLanguage(64)
        Label13.Text = getLanguage(86)
        Label12.Text = getLanguage(785)
        ' Tag holds the same translated caption as Text.
        Label12.Tag = getLanguage(785)
        Label14.Text = getLanguage(1010)
        Label14.Tag = getLanguage(1010)

        CMnuCard.Text = getLanguage(307) & "..."
        CMnuLedger.Text = getLanguage(25) & "..."
        CMnuBalance.Text = getLanguage(82) & "..."

        BtnNew.Text = getLanguage(49)
        BtnDelete.Text = getLanguage(50)
        BtnPrint.Text = getLanguage(250)

        ' The item order is the stored Method, as in the other invoices: index 2 is the cheque
        ' and index 3 the free account search.
        With CmbMethod
            .Items.Clear()
            .Items.Add(getLanguage(143))
            .Items.Add(getLanguage(331))
            .Items.Add(getLanguage(216))
            .Items.Add(getLanguage(144))
            .SelectedIndex = 0
        End With
        ' Index 0 is a purchase line and index 1 a sale line.
        With ColKind
            .Items.Clear()
            .Items.Add(getLanguage(895))
            .Items.Add(getLanguage(896))
        End With

        ColGallery.HeaderText = getLanguage(989)
        ColMaterial.HeaderText = getLanguage(158)
        ColCount.HeaderText = getLanguage(294)
        ColPrice.HeaderText = getLanguage(134)
        ColTotal.HeaderText = getLanguage(137)
        ColDiscountValue.HeaderText = getLanguage(88)
        ColAddedValue.HeaderText = getLanguage(1025)
        ColNet.HeaderText = getLanguage(133)

        ColCount.DefaultCellStyle.Format = getFormatNumber(False)
        ColWeight.DefaultCellStyle.Format = getFormatNumber(False)
        ColPrice.DefaultCellStyle.Format = getFormatNumber(False)
        ColTotal.DefaultCellStyle.Format = getFormatNumber(False)
        ColNet.DefaultCellStyle.Format = getFormatNumber(False)
        setFormatDateTimePicker(DtpDate, False)
        DgvDetails.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()

        ' Paths are built from the startup folder, so the img folder must sit beside the
        ' executable; the four navigation arrows are then passed to RotateImageRightLayout.
        BtnNext.Image = Image.FromFile(Application.StartupPath & "/img/MoveNext.png")
        BtnLast.Image = Image.FromFile(Application.StartupPath & "/img/MoveLast.png")
        BtnBack.Image = Image.FromFile(Application.StartupPath & "/img/MoveBack.png")
        BtnFirst.Image = Image.FromFile(Application.StartupPath & "/img/MoveFirst.png")
        RotateImageRightLayout(BtnNext.Image)
        RotateImageRightLayout(BtnLast.Image)
        RotateImageRightLayout(BtnBack.Image)
        RotateImageRightLayout(BtnFirst.Image)

        BtnSetting.Image = Image.FromFile(Application.StartupPath & "/img/Range.png")
        CMnuLedger.Image = Image.FromFile(Application.StartupPath & "/img/Ledger.png")
        CMnuBalance.Image = Image.FromFile(Application.StartupPath & "/img/Currency.png")
        BtnSave.Image = Image.FromFile(Application.StartupPath & "/img/Save.png")
        BtnNew.Image = Image.FromFile(Application.StartupPath & "/img/New.png")
        BtnDelete.Image = Image.FromFile(Application.StartupPath & "/img/Delete.png")
        BtnLock.Image = Image.FromFile(Application.StartupPath & "/img/Lock.png")
        BtnPrint.Image = Image.FromFile(Application.StartupPath & "/img/Print.png")

        ' Lists only the login branch's currencies, ordered by Currecny_Order. Every account query
        ' below takes the selected currency as its first value.
        ClsDb.FillCombo(CmbCurrency, "Viw_Branch_Currencies", "currency_name", "Currecny_ID", "", 0, "Branch_ID=@0", "Currecny_Order", {currentLoginBranchId})

        ' The lists are filled by New first; a stored invoice is then read over them.
        BtnNew_Click(BtnNew, Nothing)
        If ReadMoveId > 0 Then ReadData()
    End Sub

    Private Sub FrmGoldInvoice_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Every line needs a gallery, so a branch without one cannot hold an invoice.
        If CType(ColGallery.DataSource, DataTable).Rows.Count = 0 Then
            ' Dispose closes the form once the message is dismissed.
            MsgBox(getLanguage(501), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Me.Dispose()
        End If
    End Sub

    Private Sub BtnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        ' Without permission 2005 locked invoices are left out of the browse list and the count.
        If Not Permission.GetPermissionScalar(currentLoginUserId, 2005, currentLoginBranchId) Then
            WhereReadLock = "IsLocked = 0"
        Else
            WhereReadLock = ""
        End If
        ' Example: without permission 2005 the filter reads "Code = @0 AND BranchId = @1 AND
        ' IsLocked = 0"; with it, only the code and branch conditions remain.
        LblRecordCount.Text = "/" & getRecordCountTable("Tb_Gold_Invoice", "Id", Identities, "Code = @0 AND BranchId = @1" & IIf(WhereReadLock.Trim.Length > 0, " AND " & WhereReadLock, ""), {InvoiceCode, currentLoginBranchId})

        ' Passing CmbCurrency as a non-null sender makes the handler rebuild the account list for
        ' the current method.
        CmbMethod_SelectedIndexChanged(CmbCurrency, Nothing)
        ' Shared by the five account queries below, which take currency, branch and user as @0, @1
        ' and @2.
        Dim Values() As Object = {CmbCurrency.SelectedValue, currentLoginBranchId, currentLoginUserId}
        ClsDb.FillCombo(CmbCashAccount, "F_LoadAccountsDefault('1, 2', @0, @1, @2)", "Acc_Serial_No+' '+Acc_Name", "ID", "", 0, "", "", Values)
        ' The discount and added accounts of each side, as ReadData fills them for an invoice
        ' that saved none.
        ClsDb.FillCombo(CmbPurchaseDiscountAcc, "F_LoadAccountsDefault('8', @0, @1, @2)", "Acc_Serial_No+' '+Acc_Name", "ID", "", 0, "", "", Values)
        ClsDb.FillCombo(CmbPurchaseAddedAcc, "F_LoadAccountsDefault('30', @0, @1, @2)", "Acc_Serial_No+' '+Acc_Name", "ID", "", 0, "", "", Values)
        ClsDb.FillCombo(CmbSaleDiscountAcc, "F_LoadAccountsDefault('7', @0, @1, @2)", "Acc_Serial_No+' '+Acc_Name", "ID", "", 0, "", "", Values)
        ClsDb.FillCombo(CmbSaleAddedAcc, "F_LoadAccountsDefault('29', @0, @1, @2)", "Acc_Serial_No+' '+Acc_Name", "ID", "", 0, "", "", Values)

        With ColGallery
            ' Binds a copy of the branch's gallery table, so the column holds its own table; Shown
            ' checks this table's row count.
            .DataSource = ClsDb.GetDataTable("Tb_Gallery", "*", "BranchId = @0", "", {currentLoginBranchId}).Copy
            .DisplayMember = "GalleryName"
            .ValueMember = "Id"
        End With

        BtnLock.Tag = False
        CheckData = New ClsCheckData
        BtnSave.Tag = 0
        ' "+" in place of a record position marks a new invoice.
        TxtRecordNum.Text = "+"
        LblTitle.Text = Me.Text & " (" & getLanguage(49).ToString & ")"
        LblTitle.Tag = 0

        DgvDetails.Rows.Clear()
        DtpDate.Value = Now
        TxtNote.Text = ""
        ' Totals are recomputed over the now empty grid before the controls are enabled.
        SumRecords()
        EnabledState()
        DgvDetails.Focus()
        ' Column 1 is the gallery, so entry starts there.
        DgvDetails.CurrentCell = DgvDetails.Rows(DgvDetails.NewRowIndex).Cells(1)
    End Sub

    Private Sub CmbMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbMethod.SelectedIndexChanged, CmbCurrency.SelectedIndexChanged
        ' The account query needs the currency, so nothing runs before the currency list is bound.
        If Not Me.Visible Or CmbCurrency.ValueMember.Length = 0 OrElse Val(CmbCurrency.SelectedValue) = 0 Then Exit Sub
        ' Only calls with a sender refresh the lists; a call with Nothing does nothing past the
        ' guard.
        If sender IsNot Nothing Then
            ' Stays "0" for the on-account method, where no list query runs.
            Dim TypeId As String = "0"
            LnkCheck.Visible = False
            ' For example, index 1 asks for account types "3, 4", and index 2 asks for type 16 and
            ' shows the cheque link.
            Select Case CmbMethod.SelectedIndex
                Case 0
                    TypeId = "1, 2"
                Case 1
                    TypeId = "3, 4"
                Case 2
                    TypeId = "16"
                    LnkCheck.Visible = True
            End Select

            ' Payment, remaining and balance belong to the on-account method only.
            Label11.Visible = CmbMethod.SelectedIndex = 3
            TxtPayment.Visible = Label11.Visible
            TxtPayment.Text = ""
            Label13.Visible = Label11.Visible
            CmbCashAccount.Visible = Label11.Visible
            Label12.Visible = Label11.Visible
            TxtRemaining.Visible = Label11.Visible
            ' With the payment cleared, the whole net amount is remaining.
            TxtRemaining.Text = TxtNet.Text
            Label14.Visible = Label11.Visible
            TxtAccountBalance.Visible = Label11.Visible

            If CmbMethod.SelectedIndex <> 3 Then
                ' For indexes 0 and 1 the list is limited to the login branch, bound as @2. For
                ' the cheque no branch filter is added.
                ClsDb.FillCombo(CmbAccount, "F_LoadAccountsDefault(@0, @1, @2, @3)", "Acc_Serial_No+' '+Acc_Name", "ID", "", 0, IIf(CmbMethod.SelectedIndex = 0 Or CmbMethod.SelectedIndex = 1, "Branch_ID = @2", ""), "",
                                {TypeId, CmbCurrency.SelectedValue, currentLoginBranchId, currentLoginUserId})
                CmbAccount.DropDownStyle = ComboBoxStyle.DropDownList
            Else
                ' Unbinding lets the user type an account name, which KeyPress then looks up on
                ' Enter.
                CmbAccount.DataSource = Nothing
                CmbAccount.Text = ""
                CmbAccount.BackColor = Color.White
                CmbAccount.DropDownStyle = ComboBoxStyle.DropDown
            End If
        End If
    End Sub

    ' On account, Enter looks up the account typed, as FrmCarsExpense does; Tag is 1 only while the matches are bound.
    Private Sub CmbAccount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbAccount.KeyPress
        ' Asc 13 is Enter. The search runs only in the typed style set for the on-account method
        ' and only when some text is typed.
        If Asc(e.KeyChar) = 13 AndAlso CmbAccount.DropDownStyle = ComboBoxStyle.DropDown AndAlso CmbAccount.Text.Trim.Length > 0 Then
            CmbAccount.Tag = 1
            ' Searches for matches of kind 0 in the login branch, for the selected currency
            ' converted with Val.
            ClsDb.FillAccount(CmbAccount, "F_LoadAccountSearchBy(4, @0, @1, @2)", "Acc_Serial_No +' '+Acc_Name", "Acc_Kind=0 AND Branch_ID=@1",
                              {Val(CmbCurrency.SelectedValue), currentLoginBranchId, currentLoginUserId})
            CmbAccount.Tag = 0
            ' Called directly once Tag is back to 0, so the handler runs on the bound result with
            ' Tag at 0.
            CmbAccount_SelectedIndexChanged(CmbAccount, Nothing)
        End If
    End Sub

End Class
