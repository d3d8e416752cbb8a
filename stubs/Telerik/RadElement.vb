' Stands in for Telerik UI for WinForms (Telerik.WinControls): the elements the designers and forms
' set. RootElement values come from the designers' resources; nothing draws them.
Public Enum ElementVisibility
    Visible
    Hidden
End Enum

Public Class RadElement
    Public Overridable Property Text As String
    Public Overridable Property Visibility As ElementVisibility
End Class

Public Class RootRadElement
    Inherits RadElement
    Public Property AccessibleDescription As String
    Public Property AccessibleName As String
    Public Property Alignment As ContentAlignment
    Public Property AngleTransform As Single
    Public Property ControlBounds As Rectangle
    Public Property FlipText As Boolean
    Public Property KeyTip As String
    Public Property Margin As Padding
    Public Property MinSize As Size
    Public Property TextOrientation As Orientation
    Public Property ToolTipText As String
End Class
