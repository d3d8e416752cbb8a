Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPaidRemit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is Friend WithEvents, so code in the same assembly can reach it. A
    ''' Handles clause binds to whichever control the field holds at the moment, and assigning a new
    ''' control to the field moves those handlers over. Until it is assigned, each field is Nothing.
    ''' </summary>
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtReceiverPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BtnReceiver As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CmbReceiver As System.Windows.Forms.ComboBox
    Friend WithEvents TxtBeneficiaryAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtBeneficiaryPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbReason As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TxtNote As System.Windows.Forms.TextBox
    Friend WithEvents TxtPayDeserve As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtPayRemainder As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Value of a DateTimePicker always stays between MinDate and MaxDate, and assigning a date
    ''' outside that range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents DtpPayDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LblRemitDate As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LblRemitGeneralNo As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Labels hold only Text, so the amounts and dates in these Lbl fields are strings. Any sum or
    ''' comparison must parse them back, and culture-dependent number or date formats affect that
    ''' parse.
    ''' </summary>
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
    ''' <summary>
    ''' A ContextMenuStrip opens only when it is set as a control's ContextMenuStrip or shown with
    ''' Show, so declaring it links it to no control.
    ''' </summary>
    Friend WithEvents CMnuAccount As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMnuCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMnuLedger As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite its name, this field is a ToolStripSeparator, which is a divider line rather than a
    ''' selectable command.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMnuBalance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnSource As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents LblReceiverInformation As System.Windows.Forms.Label
    Friend WithEvents LblPaymentInformation As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' While AutoCheck is on, which is the default, checking a RadioButton unchecks every other
    ''' RadioButton under the same parent container. The grouping therefore comes from the parent
    ''' control, not from the field.
    ''' </summary>
    Friend WithEvents OptPayment As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Reference fields stay Nothing until assigned, so any use before setup throws
    ''' NullReferenceException.
    ''' </summary>
    Private Permission As ClsPermission

    ''' <summary>
    ''' RemitId is an Integer value field, so it starts at 0 rather than Nothing. Reading it before
    ''' assignment gives 0 without an exception.
    ''' </summary>
    Private RemitId As Integer

    ''' <summary>
    ''' VB names ignore case, so inside this class DateTime means this field, not the type. Write
    ''' System.DateTime to reach the type's shared members without going through the field. Dim at
    ''' class level is Private, like the fields above.
    ''' </summary>
    Dim dateTime As DateTime

End Class
