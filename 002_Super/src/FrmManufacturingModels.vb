''' <summary>
''' A form whose caption is taken from language entry 926 when it is constructed.
''' </summary>
Public Class FrmManufacturingModels
    Inherits Form

    Public Sub New()
        Text = getLanguage(926)
    End Sub
End Class
