Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents Menu_Main As System.Windows.Forms.MenuStrip
End Class
