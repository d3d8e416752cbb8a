Partial Public Class FrmReceiptRemit
    Inherits Form

End Class
