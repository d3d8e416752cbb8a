' Lets the user pick a remittance and redirect it, with most of the work delegated to a
' ClsRemitPay helper. The constructor builds the controls first, because the helper receives this
' form and the names of its controls. Only then is the helper created and started. When the helper
' raises SearchRequest, the form opens a search dialog and keeps the chosen remittance's id and
' general number. It then asks the helper to show that remittance and refresh which controls are
' enabled.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmRedirectRemit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' The components container stays Nothing when the designer added no components, so it
            ' is checked before use.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TxtRedRemainder As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents DtpRedDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LblRemitDate As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LblRemitGeneralNo As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblRemitTotalPaid As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents LblRemitAmount As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents LblRemitCurrency As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LblRemitFromBranch As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LblRemitReceiptAccount As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents LblSender As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents BtnPaidMovements As System.Windows.Forms.Button
    Friend WithEvents BtnNotice As System.Windows.Forms.Button
    Friend WithEvents CMnuAccount As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMnuCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMnuLedger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMnuBalance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmbRedAgent As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtRedCommPercent As System.Windows.Forms.TextBox
    Friend WithEvents LnkRedWages As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtRedCommValue As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents CmbRedCommCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents CmbRedCommPriceMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtRedCommResult As System.Windows.Forms.TextBox
    Friend WithEvents TxtRedCommPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents CmbRedComm As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents BtnQrCode As Button
    Friend WithEvents BtnSource As Button
    Friend WithEvents Label44 As Label
    Friend WithEvents LblSenderBeneficiaryInformation As Label
    Friend WithEvents LblRedirectInformation As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupBox1 As GroupBox

    ''' <summary>
    ''' Permission is received from the caller and handed unchanged to the helper.
    ''' </summary>
    Private Permission As ClsPermission
    Private WhereReadLock As String
    ''' <summary>
    ''' The Id passed to the constructor is stored here and given to the helper as the move it
    ''' reads.
    ''' </summary>
    Private ReadMoveId As Integer
    ''' <summary>
    ''' RemitId holds the database id of the remittance last chosen in the search dialog.
    ''' </summary>
    Private RemitId As Integer
    ''' <summary>
    ''' RemitGeneralNo is kept between searches and handed back to the next search dialog, so it
    ''' opens with the last chosen number.
    ''' </summary>
    Private RemitGeneralNo As Long
    Private ImgQrCodeToForm As Image
    Private ImgQrCodeToPrint As Image
    Private dateTime As Date

    ''' <summary>
    ''' WithEvents is needed so that Pay_SearchRequest can bind to the helper's SearchRequest event
    ''' through its Handles clause.
    ''' </summary>
    Private WithEvents Pay As ClsRemitPay

    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ReadMoveId = Id
        Permission = Perm
        Text = getLanguage(773)
        ' The account menu, the wages, the notice, the payments, the date and the remainder of this screen have no handlers.
        Pay = New ClsRemitPay(Me, 78, ReadMoveId, Permission, "CMnuAccount", "CMnuCard", "CMnuLedger", "CMnuBalance", "LnkPayWages", "BtnNotice",
                              "BtnPaidMovements", "DtpPayDate", "TxtPayRemainder")
        ' Start is called only after the helper is fully constructed with this form and its
        ' control names.
        Pay.Start()
    End Sub

    ' The remittance to redirect, chosen among those ready to pay.
    Private Sub Pay_SearchRequest() Handles Pay.SearchRequest
        ' A new dialog is created for each search and disposed on both exits.
        Dim FrmSearch As New FrmSearchRemitToPaid()
        FrmSearch.RemitGeneralNo = RemitGeneralNo
        ' On cancel, RemitId and RemitGeneralNo keep their earlier values, so the remittance
        ' already shown stays in place.
        If FrmSearch.ShowDialog <> DialogResult.OK Then FrmSearch.Dispose() : Exit Sub
        ' Val reads the leading number of the row's Tag; for example, a tag of "125" gives 125,
        ' and a non-numeric tag gives 0.
        RemitId = Val(FrmSearch.SelectedRow.Tag)
        ' The general number comes from the ColGeneralNo cell of the same selected row.
        RemitGeneralNo = Val(FrmSearch.SelectedRow.Cells(FrmSearch.ColGeneralNo.Index).Value)
        ' Both values have already been copied out, so the dialog can be disposed before the
        ' remittance is loaded.
        FrmSearch.Dispose()
        Pay.ShowRemit(RemitId)
        ' The enabled state is refreshed after ShowRemit has loaded the chosen remittance.
        Pay.EnabledState()
        TxtRedDeserve.Focus()
    End Sub

End Class
