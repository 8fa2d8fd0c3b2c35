' Stand-in for more DevExpress.XtraEditors controls (not to be had here), the ones the media-plan
' import wizards use: toggle switch, track bars, splitter, HTML content; plain WinForms underneath.
Namespace DevExpress.XtraEditors

    Public Class RepositoryItemToggleSwitch
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Public Property OnText As String = "On"
        Public Property OffText As String = "Off"
    End Class

    ''' <summary>An on/off switch: a check box showing OnText or OffText; EditValue is its Boolean.</summary>
    Public Class ToggleSwitch
        Inherits CheckBox
        Implements System.ComponentModel.ISupportInitialize
        Public Event EditValueChanged As EventHandler
        Public ReadOnly Property Properties As New RepositoryItemToggleSwitch
        Public Property StyleController As Object
        Public Property MenuManager As Object
        Public Property IsOn As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property
        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(value As Object)
                Checked = value IsNot Nothing AndAlso value IsNot DBNull.Value AndAlso CBool(value)
            End Set
        End Property
        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            Text = If(Checked, Properties.OnText, Properties.OffText)
            MyBase.OnCheckedChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            If Not Properties.ReadOnly Then MyBase.OnClick(e)
        End Sub
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTrackBar
        Inherits DevExpress.XtraEditors.Repository.RepositoryItem
        Private ReadOnly mOwner As TrackBar
        Friend Sub New(ByVal owner As TrackBar)
            mOwner = owner
        End Sub
        Public Property Maximum As Integer
            Get
                Return mOwner.Maximum
            End Get
            Set(value As Integer)
                mOwner.Maximum = value
            End Set
        End Property
        Public Property Minimum As Integer
            Get
                Return mOwner.Minimum
            End Get
            Set(value As Integer)
                mOwner.Minimum = value
            End Set
        End Property
        Public Property SmallChange As Integer
            Get
                Return mOwner.SmallChange
            End Get
            Set(value As Integer)
                mOwner.SmallChange = value
            End Set
        End Property
        Public Property LargeChange As Integer
            Get
                Return mOwner.LargeChange
            End Get
            Set(value As Integer)
                mOwner.LargeChange = value
            End Set
        End Property
        Public Property Middle As Integer
    End Class

    ''' <summary>A track bar whose EditValue is its Value.</summary>
    Public Class TrackBarControl
        Inherits TrackBar
        Implements System.ComponentModel.ISupportInitialize
        Public Event EditValueChanged As EventHandler
        Public ReadOnly Property Properties As RepositoryItemTrackBar
        Public Property MenuManager As Object
        Public Sub New()
            Properties = New RepositoryItemTrackBar(Me)
            TickStyle = TickStyle.None
            ' Mono's TrackBar raises ValueChanged without calling OnValueChanged: EditValueChanged follows
            ' the event, once the designer's values are in (not between BeginInit and EndInit).
            AddHandler ValueChanged, Sub()
                                         If Not mInit Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                                     End Sub
        End Sub
        Private mInit As Boolean
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                Value = Math.Max(Minimum, Math.Min(Maximum, CInt(v)))
            End Set
        End Property
        Public Overloads Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            mInit = True
        End Sub
        Public Overloads Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            mInit = False
        End Sub
    End Class

    Public Class ZoomTrackBarControl
        Inherits TrackBarControl
    End Class

    Public Class SplitterControl
        Inherits Splitter
        Public Property MenuManager As Object
    End Class

    Public Class HtmlTemplate
        Private ReadOnly mOwner As HtmlContentControl
        Private mTemplate As String = ""
        Friend Sub New(ByVal owner As HtmlContentControl)
            mOwner = owner
        End Sub
        ''' <summary>The HTML shown; line breaks and block ends become new lines, other tags are dropped; a text color the HTML sets (a red banner) colors the text.</summary>
        Public Property Template As String
            Get
                Return mTemplate
            End Get
            Set(value As String)
                mTemplate = If(value, "")
                ' Tags are dropped, and only line breaks and the first text color survive, whereas
                ' DevExpress renders the HTML with its layout and styling.
                Dim t = System.Text.RegularExpressions.Regex.Replace(mTemplate, "<br\s*/?>|</div>|</p>", vbCrLf, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                mOwner.Text = System.Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(t, "<[^>]+>", ""))
                Dim c = System.Text.RegularExpressions.Regex.Match(mTemplate, "color:\s*(#[0-9A-Fa-f]{3,6})")
                mOwner.ForeColor = If(c.Success, ColorTranslator.FromHtml(c.Groups(1).Value), SystemColors.WindowText)
            End Set
        End Property
        ''' <summary>
        ''' Styles is kept but never read here, so CSS set through it changes nothing, whereas
        ''' DevExpress applies it to the template.
        ''' </summary>
        Public Property Styles As String = ""
    End Class

    ''' <summary>Shows an HTML template as text.</summary>
    Public Class HtmlContentControl
        Inherits TextBox
        Implements System.ComponentModel.ISupportInitialize
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = ScrollBars.Vertical
            HtmlTemplate = New HtmlTemplate(Me)
        End Sub
        Public ReadOnly Property HtmlTemplate As HtmlTemplate
    End Class

End Namespace
