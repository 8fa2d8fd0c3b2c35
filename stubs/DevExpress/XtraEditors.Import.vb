' Stand-in for more DevExpress.XtraEditors controls (not to be had here), the ones the media-plan
' import wizards use: radio group, track bars, splitter, HTML content; plain WinForms underneath.
Namespace DevExpress.XtraEditors

    Public Class RepositoryItemRadioGroup
        Inherits DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property Columns As Integer
        Public ReadOnly Property Items As New DevExpress.XtraEditors.Controls.RadioGroupItemCollection
    End Class

    ''' <summary>Radio buttons, one per item; EditValue is the checked item's value.</summary>
    Public Class RadioGroup
        Inherits FlowLayoutPanel
        Private mValue As Object
        Private mIndex As Integer = -1
        Public Event EditValueChanged As EventHandler
        Public Event SelectedIndexChanged As EventHandler
        Public ReadOnly Property Properties As New RepositoryItemRadioGroup
        Public Property MenuManager As Object
        Public Property StyleController As Object

        Public Sub New()
            AddHandler Properties.Items.Changed, Sub() ShowItems()
        End Sub

        Private Sub ShowItems()
            Controls.Clear()
            For i As Integer = 0 To Properties.Items.Count - 1
                Dim it = Properties.Items(i)
                Dim idx = i
                Dim rb As New RadioButton With {.Text = it.Description, .AutoSize = True, .Tag = it, .Enabled = it.Enabled}
                AddHandler rb.CheckedChanged, Sub(s, e)
                                                  If CType(s, RadioButton).Checked Then SelectedIndex = idx
                                              End Sub
                Controls.Add(rb)
            Next
            Check()
        End Sub

        Private Sub Check()
            For i As Integer = 0 To Controls.Count - 1
                Dim rb = TryCast(Controls(i), RadioButton)
                If rb IsNot Nothing Then rb.Checked = (i = mIndex)
            Next
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return mIndex
            End Get
            Set(value As Integer)
                If value = mIndex Then Return
                mIndex = value
                mValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value).Value, Nothing)
                Check()
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return mValue
            End Get
            Set(value As Object)
                Dim idx = -1
                For i As Integer = 0 To Properties.Items.Count - 1
                    If Object.Equals(Properties.Items(i).Value, value) OrElse (value IsNot Nothing AndAlso Properties.Items(i).Value IsNot Nothing AndAlso Properties.Items(i).Value.ToString = value.ToString) Then idx = i
                Next
                If idx >= 0 Then
                    SelectedIndex = idx
                Else
                    mValue = value
                End If
            End Set
        End Property
    End Class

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
        End Sub
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                Value = Math.Max(Minimum, Math.Min(Maximum, CInt(v)))
            End Set
        End Property
        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
        Public Overloads Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Overloads Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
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
        ''' <summary>The HTML shown; line breaks and block ends become new lines, other tags are dropped.</summary>
        Public Property Template As String
            Get
                Return mTemplate
            End Get
            Set(value As String)
                mTemplate = If(value, "")
                Dim t = System.Text.RegularExpressions.Regex.Replace(mTemplate, "<br\s*/?>|</div>|</p>", vbCrLf, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                mOwner.Text = System.Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(t, "<[^>]+>", ""))
            End Set
        End Property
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

Namespace DevExpress.XtraEditors.Controls

    Public Class RadioGroupItem
        Public Sub New()
        End Sub
        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub
        Public Sub New(ByVal value As Object, ByVal description As String, ByVal enabled As Boolean)
            Me.New(value, description)
            Me.Enabled = enabled
        End Sub
        Public Property Value As Object
        Public Property Description As String = ""
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
    End Class

    Public Class RadioGroupItemCollection
        Inherits NotifyingCollection(Of RadioGroupItem)
    End Class

End Namespace
