''' <summary>
''' Declares a form type that derives directly from the Windows Forms Form class.
''' </summary>
Public Class FrmMaterialsBarcode
    Inherits Form
End Class
