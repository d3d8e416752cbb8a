Public Class FrmCars
    Inherits Form

    Private Id As Integer

    ' Add opens it with 0, Edit with the selected node.
    Public Property CarId As Integer
        Get
            Return Id
        End Get
        Set(ByVal Value As Integer)
            Id = Value
            Text = getLanguage(IIf(Value = 0, 62, 63))
        End Set
    End Property
End Class
