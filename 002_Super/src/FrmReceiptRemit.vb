<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmReceiptRemit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared WithEvents, so any method with a Handles clause naming one of
    ''' them is attached to that control. Assigning a new control to such a field detaches the
    ''' handlers from the old control and attaches them to the new one. Friend lets other code in
    ''' the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents TxtBeneficiaryAddress As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The Rec fields mostly mirror the Sen fields further down. Both groups have currency, price
    ''' method, price, amount, commission type, percent, value, commission currency, commission
    ''' price method, commission price and result, net labels and a wages link. Only the Rec group
    ''' has a method combo, and only the Sen group has an agent-branch combo.
    ''' </summary>
    Friend WithEvents CmbRecCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CmbRecMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LnkCheck As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' When both radio buttons share a parent container, checking one clears the other, so at most
    ''' one is checked at a time.
    ''' </summary>
    Friend WithEvents OptPayment As System.Windows.Forms.RadioButton
    Friend WithEvents OptCheck As System.Windows.Forms.RadioButton
    Friend WithEvents CmbRecAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtRecAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtRecPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CmbRecPriceMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CmbRecCommCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TxtRecCommValue As System.Windows.Forms.TextBox
    Friend WithEvents TxtRecCommPercent As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CmbRecComm As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TxtRecCommResult As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TxtRecCommPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CmbRecCommPriceMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LblRecNet As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Sen group starts here, parallel to the Rec group above. A change to one side's layout or
    ''' handlers usually has a counterpart in the other.
    ''' </summary>
    Friend WithEvents CmbSenAccount As System.Windows.Forms.ComboBox
    Friend WithEvents CmbSenCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents LblSenNet As System.Windows.Forms.Label
    Friend WithEvents TxtSenCommResult As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TxtSenCommPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents CmbSenCommPriceMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents CmbSenCommCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TxtSenCommValue As System.Windows.Forms.TextBox
    Friend WithEvents TxtSenCommPercent As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents CmbSenComm As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TxtSenAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TxtSenPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents CmbSenPriceMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents CmbSenAgentBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TxtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TxtUID As System.Windows.Forms.TextBox
    Friend WithEvents LblUID As System.Windows.Forms.Label
    Friend WithEvents LnkRecWages As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkSenWages As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' A ContextMenuStrip shows only the ToolStrip items in its own Items collection. The menu
    ''' items and separator declared below appear only once they are added there.
    ''' </summary>
    Friend WithEvents CMnuAccount As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMnuCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMnuLedger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMnuBalance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnQrCode As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip component can serve any number of controls, each given its own text through
    ''' SetToolTip.
    ''' </summary>
    Friend WithEvents TipInformation As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' From here on the types are written unqualified. They resolve only because
    ''' System.Windows.Forms is imported at project level, since this file has no Imports statement.
    ''' </summary>
    Friend WithEvents Label26 As Label
    Friend WithEvents TxtUIDIn As TextBox
    Friend WithEvents CmbCity As ComboBox
    Friend WithEvents BtnSource As Button
    Friend WithEvents Label44 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents LblReceiptInformation As Label
    Friend WithEvents LblSendInformation As Label
    Friend WithEvents LblRecNetWrite As Label
    Friend WithEvents LblSenNetWrite As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents BtnProfit As Button
    ''' <summary>
    ''' Controls take images from an ImageList by index or key, so reordering its images changes
    ''' what indexed references show.
    ''' </summary>
    Friend WithEvents ImageList1 As ImageList

    ''' <summary>
    ''' This field holds Nothing until assigned, so any member reading it before then gets a
    ''' NullReferenceException.
    ''' </summary>
    Private Permission As ClsPermission

    ''' <summary>
    ''' These two separate Image references let the image shown on the form and the image sent to
    ''' print differ. Both are Nothing until set.
    ''' </summary>
    Private ImgQrCodeToForm As Image
    Private ImgQrCodeToPrint As Image

    ''' <summary>
    ''' Visual Basic names are case-insensitive, and class members are found before imported types.
    ''' So inside this class, "DateTime" refers to this field, not to System.DateTime. Use Date or
    ''' System.DateTime when the type is meant.
    ''' </summary>
    Private dateTime As Date
    ''' <summary>
    ''' These are Integer, not Long. Assigning a Long to them is a narrowing conversion: it needs
    ''' Option Strict Off or an explicit CInt, and it throws OverflowException when the value is
    ''' outside the Integer range.
    ''' </summary>
    Private recAccId As Integer
    ''' <summary>
    ''' Like recAccId, this field starts at 0 and keeps that value until assigned. Code that treats
    ''' 0 as "no account" cannot tell an unset field from a real account id of 0.
    ''' </summary>
    Private senAccId As Integer

End Class
