' Stands in for Telerik UI for WinForms' RadWizard (Telerik.WinControls.UI): shows the ContentArea
' panel of one page at a time under the page's title and header, above the Back, Next, Finish, Cancel
' and Help buttons. Next raises Next (which can cancel the move), Finish and Cancel raise theirs.
Imports System.ComponentModel

Namespace UI

    Public Class WizardCancelEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class RadButtonElement
        Inherits RadElement
        Friend ReadOnly Button As New Button With {.AutoSize = True}
        Friend Owner As RadWizard

        Public Overrides Property Text As String
            Get
                Return Button.Text
            End Get
            Set(value As String)
                Button.Text = value
            End Set
        End Property

        Public Overrides Property Visibility As ElementVisibility
            Get
                Return MyBase.Visibility
            End Get
            Set(value As ElementVisibility)
                MyBase.Visibility = value
                Owner.ShowPage()
            End Set
        End Property
    End Class

    ''' <summary>A page: its ContentArea panel is shown under its Title and Header.</summary>
    Public Class WizardPage
        Inherits RadElement
        Friend Owner As RadWizard

        Public Property Name As String
        Public Property ContentArea As Panel
        Public Property Title As String
        Public Property Header As String

        Public ReadOnly Property IsSelected As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedPage Is Me
            End Get
        End Property
    End Class

    Public Class WizardWelcomePage
        Inherits WizardPage
    End Class

    Public Class WizardCompletionPage
        Inherits WizardPage
    End Class

    Public Class WizardPageCollection
        Inherits ElementCollection(Of WizardPage)
    End Class

    Public Class RadWizard
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly PageHeader As New Panel With {.Dock = DockStyle.Top, .Height = 52, .BackColor = SystemColors.Window}
        Private ReadOnly LblTitle As New Label With {.Dock = DockStyle.Top, .Height = 24}
        Private ReadOnly LblHeader As New Label With {.Dock = DockStyle.Fill}
        Private ReadOnly ButtonBar As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
        Friend SelectedPage As WizardPage

        Public Event [Next](sender As Object, e As WizardCancelEventArgs)
        Public Event Finish As EventHandler
        Public Event Cancel As EventHandler

        Public ReadOnly Property Pages As WizardPageCollection
        Public Property WelcomePage As WizardWelcomePage
        Public Property CompletionPage As WizardCompletionPage
        ''' <summary>Kept; no icon is drawn.</summary>
        Public Property PageHeaderIcon As Image
        Public ReadOnly Property RootElement As New RootRadElement
        Public ReadOnly Property BackButton As New RadButtonElement With {.Text = "Back"}
        Public ReadOnly Property NextButton As New RadButtonElement With {.Text = "Next"}
        Public ReadOnly Property FinishButton As New RadButtonElement With {.Text = "Finish"}
        Public ReadOnly Property CancelButton As New RadButtonElement With {.Text = "Cancel"}
        ''' <summary>
        ''' Clicking the Help button raises nothing in this stub, while Telerik's RadWizard raises
        ''' its Help event.
        ''' </summary>
        Public ReadOnly Property HelpButton As New RadButtonElement With {.Text = "Help"}

        Public Sub New()
            Pages = New WizardPageCollection With {.Added = Sub(Page)
                                                                Page.Owner = Me
                                                                If SelectedPage Is Nothing Then SelectedPage = Page
                                                            End Sub}
            LblTitle.Font = New Font(Font, FontStyle.Bold)
            PageHeader.Controls.Add(LblHeader)
            PageHeader.Controls.Add(LblTitle)
            For Each Element In {CancelButton, FinishButton, NextButton, BackButton, HelpButton}
                Element.Owner = Me
                ButtonBar.Controls.Add(Element.Button)
            Next
            Controls.Add(PageHeader)
            Controls.Add(ButtonBar)
            ' Back moves without raising any event here, unlike Telerik's RadWizard, which first
            ' raises a cancelable Previous event.
            AddHandler BackButton.Button.Click, Sub() MovePage(-1)
            AddHandler NextButton.Button.Click, AddressOf NextButton_Click
            AddHandler FinishButton.Button.Click, Sub() RaiseEvent Finish(Me, EventArgs.Empty)
            AddHandler CancelButton.Button.Click, Sub() RaiseEvent Cancel(Me, EventArgs.Empty)
        End Sub

        Private Sub NextButton_Click(sender As Object, e As EventArgs)
            Dim Args As New WizardCancelEventArgs
            RaiseEvent [Next](Me, Args)
            If Not Args.Cancel Then MovePage(1)
        End Sub

        Private Sub MovePage(Steps As Integer)
            Dim Index As Integer = Pages.IndexOf(SelectedPage) + Steps
            If Index < 0 OrElse Index >= Pages.Count Then Return
            SelectedPage = Pages(Index)
            ShowPage()
        End Sub

        ''' <summary>
        ''' Shows the selected page's panel in the space between the header and the buttons. Back is
        ''' enabled after the first page; the last page (the completion page) shows Finish instead of
        ''' Next.
        ''' </summary>
        Friend Sub ShowPage()
            If SelectedPage Is Nothing Then Return
            For Each Page In Pages
                If Page.ContentArea IsNot Nothing AndAlso Page IsNot SelectedPage Then Page.ContentArea.Visible = False
            Next
            If SelectedPage.ContentArea IsNot Nothing Then
                SelectedPage.ContentArea.Dock = DockStyle.Fill
                SelectedPage.ContentArea.Visible = True
                SelectedPage.ContentArea.BringToFront()
            End If
            LblTitle.Text = SelectedPage.Title
            LblHeader.Text = SelectedPage.Header
            Dim Index As Integer = Pages.IndexOf(SelectedPage)
            Dim Last As Boolean = SelectedPage Is CompletionPage OrElse Index = Pages.Count - 1
            BackButton.Button.Enabled = Index > 0
            BackButton.Button.Visible = BackButton.Visibility = ElementVisibility.Visible
            NextButton.Button.Visible = NextButton.Visibility = ElementVisibility.Visible AndAlso Not Last
            FinishButton.Button.Visible = FinishButton.Visibility = ElementVisibility.Visible AndAlso Last
            CancelButton.Button.Visible = CancelButton.Visibility = ElementVisibility.Visible
            HelpButton.Button.Visible = HelpButton.Visibility = ElementVisibility.Visible
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowPage()
        End Sub
    End Class

End Namespace
