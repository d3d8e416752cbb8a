<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmRemitBank
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents TxtGoodsDescription As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents TxtShippingNo As TextBox
    Friend WithEvents Label50 As Label
    Friend WithEvents PnlGoods As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents CmbKind As ComboBox
    Friend WithEvents TxtUIDIn As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents BtnSource As Button

    ''' <summary>
    ''' These four fields are private to FrmRemitBank and are not assigned in this part of the
    ''' class. Until something assigns them, Permission and CheckData are Nothing, so any member
    ''' call on them throws NullReferenceException. WhereReadLock is also Nothing, and ReadMoveId is
    ''' 0, so code that reads them first sees only those defaults.
    ''' </summary>
    Private Permission As ClsPermission
    Private WhereReadLock As String
    Private CheckData As ClsCheckData
    Private ReadMoveId As Long
End Class
