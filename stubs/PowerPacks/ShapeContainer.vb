' Stands in for Microsoft.VisualBasic.PowerPacks (Visual Basic Power Packs): a ShapeContainer fills
' its parent behind the parent's controls and draws its LineShapes. Compiled into Super.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public Class ShapeContainer
        Inherits Control
        Friend ReadOnly Shapes As New List(Of LineShape)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.Transparent
            Dock = DockStyle.Fill
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            SendToBack()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each Shape In Shapes
                Shape.Draw(e.Graphics, ClientSize)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' A line between two points of its container. Anchored left and right, its right end follows
    ''' the container's width; anchored right only, the whole line moves with it (the same for top
    ''' and bottom).
    ''' </summary>
    Public Class LineShape
        Private ReadOnly X1, Y1, X2, Y2 As Integer
        Private _Parent As ShapeContainer, _BorderColor As Color = SystemColors.WindowText
        ''' <summary>The container's size the coordinates were given for.</summary>
        Private BaseSize As Size

        Public Property Anchor As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left

        Public Sub New(X1 As Integer, Y1 As Integer, X2 As Integer, Y2 As Integer)
            Me.X1 = X1
            Me.Y1 = Y1
            Me.X2 = X2
            Me.Y2 = Y2
        End Sub

        Public Property Parent As ShapeContainer
            Get
                Return _Parent
            End Get
            Set(value As ShapeContainer)
                If _Parent IsNot Nothing Then
                    _Parent.Shapes.Remove(Me)
                    _Parent.Invalidate()
                End If
                _Parent = value
                If value Is Nothing Then Return
                BaseSize = value.ClientSize
                value.Shapes.Add(Me)
                value.Invalidate()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _BorderColor
            End Get
            Set(value As Color)
                _BorderColor = value
                If _Parent IsNot Nothing Then _Parent.Invalidate()
            End Set
        End Property

        ''' <summary>Draws this line over the container's other shapes.</summary>
        Public Sub BringToFront()
            If _Parent Is Nothing Then Return
            _Parent.Shapes.Remove(Me)
            _Parent.Shapes.Add(Me)
            _Parent.Invalidate()
        End Sub

        Friend Sub Draw(G As Graphics, Container As Size)
            If BaseSize.IsEmpty Then BaseSize = Container
            Dim A As New Point(X1, Y1), B As New Point(X2, Y2)
            Stretch(A.X, B.X, Container.Width - BaseSize.Width, AnchorStyles.Left, AnchorStyles.Right)
            Stretch(A.Y, B.Y, Container.Height - BaseSize.Height, AnchorStyles.Top, AnchorStyles.Bottom)
            Using Pen As New Pen(_BorderColor)
                G.DrawLine(Pen, A, B)
            End Using
        End Sub

        Private Sub Stretch(ByRef P As Integer, ByRef Q As Integer, Delta As Integer, Near As AnchorStyles, Far As AnchorStyles)
            If (Anchor And Far) = 0 Then Return
            If (Anchor And Near) = 0 Then
                P += Delta
                Q += Delta
            ElseIf P > Q Then
                P += Delta
            Else
                Q += Delta
            End If
        End Sub
    End Class

End Namespace
