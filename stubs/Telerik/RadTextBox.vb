' Stands in for Telerik UI for WinForms' RadTextBox (Telerik.WinControls.UI): a TextBox that shows
' its NullText in grey while it is empty and has no focus.
Imports System.ComponentModel

Namespace UI

    Public Class RadTextBox
        Inherits TextBox
        Implements ISupportInitialize

        Private ReadOnly Cue As New Label With {.Dock = DockStyle.Fill, .ForeColor = SystemColors.GrayText, .Cursor = Cursors.IBeam}

        Public ReadOnly Property RootElement As New RootRadElement

        Public Sub New()
            Controls.Add(Cue)
            AddHandler Cue.Click, Sub() Focus()
        End Sub

        Public Property NullText As String
            Get
                Return Cue.Text
            End Get
            Set(value As String)
                Cue.Text = value
                ShowCue()
            End Set
        End Property

        Private Sub ShowCue()
            Cue.Visible = TextLength = 0 AndAlso Not Focused
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            ShowCue()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            ShowCue()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            ShowCue()
        End Sub

        ''' <summary>
        ''' Both initialization calls do nothing in this stub, whereas Telerik's control notes it is
        ''' initializing between BeginInit and EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
