' Stand-in for DevExpress.XtraWizard (not to be had here): a wizard of pages with a header and
' Back / Next / Finish / Cancel buttons that raise the wizard's events.
Namespace DevExpress.XtraWizard

    Public Enum Direction
        Forward
        Backward
    End Enum

    Public Class WizardImageOptions
        Public Property ImageWidth As Integer
        Public Property Image As Image
    End Class

    Public Class BaseWizardPage
        Inherits Panel
        Private mText As String = ""
        Public Property DescriptionText As String = ""
        Public Property AllowNext As Boolean = True
        Public Property AllowBack As Boolean = True
        Public Property AllowCancel As Boolean = True
        Public Property AllowFinish As Boolean = True
        Public Property PageVisible As Boolean = True
        Friend Owner As WizardControl
        Public Overrides Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = value
                If Owner IsNot Nothing Then Owner.ShowPage()
            End Set
        End Property
    End Class

    Public Class WizardPage
        Inherits BaseWizardPage
    End Class

    Public Class WelcomeWizardPage
        Inherits BaseWizardPage
        ''' <summary>
        ''' IntroductionText and ProceedText are only stored in this stub and never shown, unlike
        ''' DevExpress, where the welcome page displays them.
        ''' </summary>
        Public Property IntroductionText As String = ""
        Public Property ProceedText As String = ""
    End Class

    Public Class CompletionWizardPage
        Inherits BaseWizardPage
        ''' <summary>
        ''' FinishText and ProceedText are only stored in this stub and never shown, unlike
        ''' DevExpress, where the completion page displays them.
        ''' </summary>
        Public Property FinishText As String = ""
        Public Property ProceedText As String = ""
    End Class

    Public Class WizardCommandButtonClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal page As BaseWizardPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As BaseWizardPage
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub WizardCommandButtonClickEventHandler(ByVal sender As Object, ByVal e As WizardCommandButtonClickEventArgs)

    Public Class WizardPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal prevPage As BaseWizardPage, ByVal page As BaseWizardPage, ByVal direction As Direction)
            Me.PrevPage = prevPage
            Me.Page = page
            Me.Direction = direction
        End Sub
        Public ReadOnly Property PrevPage As BaseWizardPage
        Public ReadOnly Property Page As BaseWizardPage
        Public ReadOnly Property Direction As Direction
    End Class
    Public Delegate Sub WizardPageChangedEventHandler(ByVal sender As Object, ByVal e As WizardPageChangedEventArgs)

    Public Class WizardPageChangingEventArgs
        Inherits WizardPageChangedEventArgs
        Public Sub New(ByVal prevPage As BaseWizardPage, ByVal page As BaseWizardPage, ByVal direction As Direction)
            MyBase.New(prevPage, page, direction)
        End Sub
        Public Property Cancel As Boolean
    End Class
    Public Delegate Sub WizardPageChangingEventHandler(ByVal sender As Object, ByVal e As WizardPageChangingEventArgs)

    Public Class WizardPageCollection
        Inherits List(Of BaseWizardPage)
        Private ReadOnly mOwner As WizardControl
        Friend Sub New(ByVal owner As WizardControl)
            mOwner = owner
        End Sub
        Public Overloads Sub AddRange(ByVal pages As IEnumerable(Of BaseWizardPage))
            For Each p In pages
                Add(p)
            Next
        End Sub
        Public Overloads Sub Add(ByVal page As BaseWizardPage)
            MyBase.Add(page)
            mOwner.Adopt(page)
        End Sub
    End Class

    Public Class WizardControl
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly mHeader As New Label With {.Dock = DockStyle.Top, .Height = 44, .Font = New Font(SystemFonts.DefaultFont.FontFamily, 11, FontStyle.Bold), .Padding = New Padding(8, 4, 8, 4)}
        Private ReadOnly mBody As New Panel With {.Dock = DockStyle.Fill}
        Private ReadOnly mButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
        Private ReadOnly mCancel As New Button With {.Text = "Cancel", .Name = "wizCancel", .AutoSize = True, .MinimumSize = New Size(80, 26)}
        Private ReadOnly mFinish As New Button With {.Text = "Finish", .Name = "wizFinish", .AutoSize = True, .MinimumSize = New Size(80, 26)}
        Private ReadOnly mNext As New Button With {.Text = "Next >", .Name = "wizNext", .AutoSize = True, .MinimumSize = New Size(80, 26)}
        Private ReadOnly mBack As New Button With {.Text = "< Back", .Name = "wizBack", .AutoSize = True, .MinimumSize = New Size(80, 26)}
        Private mSelected As BaseWizardPage

        Public Event NextClick As WizardCommandButtonClickEventHandler
        Public Event PrevClick As WizardCommandButtonClickEventHandler
        Public Event FinishClick As System.ComponentModel.CancelEventHandler
        Public Event CancelClick As System.ComponentModel.CancelEventHandler
        Public Event SelectedPageChanging As WizardPageChangingEventHandler
        Public Event SelectedPageChanged As WizardPageChangedEventHandler

        ''' <summary>
        ''' ImageOptions is only stored in this stub, and no image is ever drawn, unlike DevExpress,
        ''' where the wizard shows the image on its pages.
        ''' </summary>
        Public ReadOnly Property ImageOptions As New WizardImageOptions
        Public ReadOnly Property Pages As WizardPageCollection
        ''' <summary>
        ''' NextText, PreviousText, FinishText and CancelText are only stored in this stub, and the
        ''' buttons keep the fixed captions set on them above, unlike DevExpress, where these
        ''' properties set the button captions.
        ''' </summary>
        Public Property NextText As String = "Next >"
        Public Property PreviousText As String = "< Back"
        Public Property FinishText As String = "Finish"
        Public Property CancelText As String = "Cancel"

        Public Sub New()
            Pages = New WizardPageCollection(Me)
            mButtons.Controls.AddRange({mCancel, mFinish, mNext, mBack})
            MyBase.Controls.Add(mBody)
            MyBase.Controls.Add(mButtons)
            MyBase.Controls.Add(mHeader)
            AddHandler mNext.Click, Sub() PerformNext()
            AddHandler mBack.Click, Sub() PerformBack()
            AddHandler mFinish.Click, Sub() PerformFinish()
            AddHandler mCancel.Click, Sub() PerformCancel()
        End Sub

        ' While the designer sets the pages up, the page area does not lay them out: a page keeps the
        ' size the designer gives it, which its anchored controls measure from (Mono measures at once).
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            mBody.SuspendLayout()
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            mBody.ResumeLayout(False)
        End Sub

        ''' <summary>A page added to the wizard (through Controls or Pages) sits in the page area.</summary>
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p = TryCast(e.Control, BaseWizardPage)
            If p IsNot Nothing Then
                MyBase.Controls.Remove(p)
                Adopt(p)
            End If
        End Sub

        Friend Sub Adopt(ByVal p As BaseWizardPage)
            p.Owner = Me
            p.Dock = DockStyle.Fill
            If p.Parent IsNot mBody Then mBody.Controls.Add(p)
            If mSelected Is Nothing AndAlso Pages.Contains(p) Then mSelected = p
            ShowPage()
        End Sub

        Public Property SelectedPage As BaseWizardPage
            Get
                Return mSelected
            End Get
            Set(value As BaseWizardPage)
                If value Is mSelected OrElse value Is Nothing Then Return
                Dim dir = If(Pages.IndexOf(value) >= Pages.IndexOf(mSelected), Direction.Forward, Direction.Backward)
                Dim ch As New WizardPageChangingEventArgs(mSelected, value, dir)
                RaiseEvent SelectedPageChanging(Me, ch)
                If ch.Cancel Then Return
                Dim prev = mSelected
                mSelected = value
                ShowPage()
                RaiseEvent SelectedPageChanged(Me, New WizardPageChangedEventArgs(prev, value, dir))
            End Set
        End Property

        Public Property SelectedPageIndex As Integer
            Get
                Return Pages.IndexOf(mSelected)
            End Get
            Set(value As Integer)
                SelectedPage = Pages(value)
            End Set
        End Property

        Private Function NextPage(ByVal stepBy As Integer) As BaseWizardPage
            Dim i = Pages.IndexOf(mSelected) + stepBy
            While i >= 0 AndAlso i < Pages.Count
                If Pages(i).PageVisible Then Return Pages(i)
                i += stepBy
            End While
            Return Nothing
        End Function

        Public Sub PerformNext()
            Dim e As New WizardCommandButtonClickEventArgs(mSelected)
            RaiseEvent NextClick(Me, e)
            If e.Handled Then Return
            Dim p = NextPage(1)
            If p IsNot Nothing Then SelectedPage = p
        End Sub

        Public Sub PerformBack()
            Dim e As New WizardCommandButtonClickEventArgs(mSelected)
            RaiseEvent PrevClick(Me, e)
            If e.Handled Then Return
            Dim p = NextPage(-1)
            If p IsNot Nothing Then SelectedPage = p
        End Sub

        Public Sub PerformFinish()
            RaiseEvent FinishClick(Me, New System.ComponentModel.CancelEventArgs)
        End Sub

        Public Sub PerformCancel()
            RaiseEvent CancelClick(Me, New System.ComponentModel.CancelEventArgs)
        End Sub

        Friend Sub ShowPage()
            For Each p In mBody.Controls.OfType(Of BaseWizardPage)()
                p.Visible = p Is mSelected
            Next
            If mSelected Is Nothing Then Return
            mHeader.Text = mSelected.Text & If(String.IsNullOrEmpty(mSelected.DescriptionText), "", Environment.NewLine & mSelected.DescriptionText)
            Dim isLast = NextPage(1) Is Nothing OrElse TypeOf mSelected Is CompletionWizardPage
            mBack.Enabled = mSelected.AllowBack AndAlso NextPage(-1) IsNot Nothing
            mNext.Visible = Not isLast
            mNext.Enabled = mSelected.AllowNext
            mFinish.Visible = isLast
            mFinish.Enabled = mSelected.AllowFinish
            mCancel.Enabled = mSelected.AllowCancel
        End Sub

        Public Sub UpdateButtons()
            ShowPage()
        End Sub
    End Class

End Namespace
