' Wraps a date editor and a caption label in one user control that exposes the date as a Date, as
' an Object, or as a tick count, and re-raises the editor's changes, key presses and validation as
' its own events. The caption and layout setters each end by calling SetDateControlLocation, which
' places the editor beside or below the label and resizes the control around them. Editor buttons,
' addressed by index, step the date by a day, open a menu of day offsets, or copy the date from a
' linked instance. The constructor applies formats and button visibility before clearing
' isLoading, so the editor's own change notification is forwarded only once construction has
' finished.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports MyTSpLibObj.Utils

Namespace MyTSpLibObj
''' <summary>
''' User Control box with Label and  DateEdit box.
''' </summary>
Public Class ucDateEx
    ''' <summary>
    ''' Raised from two paths: the editor's change handler once loading is over, and the DateTime,
    ''' EditValue and DateTimeTicks setters when they detect a different value.
    ''' </summary>
    Event OnEditValueChanged()
    Event KeyDown(sender As Object, e As KeyEventArgs)
    Event Validated(sender As Object, e As System.EventArgs)

#Region "DateEdit base"
    <ComponentModel.Category("ucEX Date")>
    Property DateTime As Date
        Get
            Return txtDate.EditValue
        End Get
        Set(value As Date)
            ' Any exception from the comparison or the assignment is caught and ignored, so the
            ' setter never throws to the caller.
            Try
                Dim _edit As Boolean

                ' Decides whether to raise the event, treating Nothing or DBNull in the editor as
                ' empty; value = Nothing is true for the default Date (midnight, 1 January of year
                ' 1), so that date counts as empty here.
                If IsNothing(txtDate.EditValue) And value = Nothing Then
                    _edit = False
                ElseIf IsNothing(txtDate.EditValue) And value <> Nothing Then
                    _edit = True
                ElseIf Not IsNothing(txtDate.EditValue) And value = Nothing Then
                    _edit = True
                ElseIf txtDate.EditValue <> value Then
                    _edit = True
                End If

                ' The editor is assigned even when nothing changed; only _edit controls the event
                ' below.
                txtDate.EditValue = value

                If _edit Then
                    RaiseEvent OnEditValueChanged()
                End If

            Catch ex As Exception

            End Try

        End Set
    End Property

    <ComponentModel.Category("ucEX Date")>
    Property EditValue As Object
        Get
            Return txtDate.EditValue
        End Get
        Set(value As Object)
            Try
                Dim _edit As Boolean

                ' Same decision as the DateTime setter, except the new value may also be DBNull,
                ' which counts as empty just like Nothing.
                If IsNothing(txtDate.EditValue) And (IsDBNull(value) OrElse value = Nothing) Then
                    _edit = False
                ElseIf IsNothing(txtDate.EditValue) And Not (IsDBNull(value) OrElse value = Nothing) Then
                    _edit = True
                ElseIf Not IsNothing(txtDate.EditValue) And (IsDBNull(value) OrElse value = Nothing) Then
                    _edit = True
                ElseIf txtDate.EditValue <> value Then
                    _edit = True
                End If

                txtDate.EditValue = value

                If _edit Then
                    RaiseEvent OnEditValueChanged()
                End If

            Catch ex As Exception

            End Try
        End Set
    End Property

    <ComponentModel.Category("ucEX Date")>
    Property DateTimeTicks As Long
        Get
            ' A tick count of 0 stands for an empty editor in both directions.
            If IsNothing(txtDate.EditValue) Then Return 0
            Return txtDate.DateTime.Ticks
        End Get
        Set(value As Long)
            Try
                Dim _edit As Boolean

                Dim _currDateTime As Long

                If IsNothing(txtDate.EditValue) Then
                    _currDateTime = 0
                Else
                    _currDateTime = txtDate.DateTime.Ticks
                End If

                ' Compared before assigning, so an empty editor set to 0 raises nothing, while an
                ' empty editor set to -5 raises the event even though it stays empty.
                If _currDateTime <> value Then
                    _edit = True
                End If

                ' Only positive counts become dates; New DateTime throws for counts beyond the
                ' largest Date, and the Catch then leaves the editor and event untouched.
                If value > 0 Then
                    txtDate.EditValue = New DateTime(value)
                Else
                    txtDate.EditValue = Nothing
                End If

                If _edit Then
                    RaiseEvent OnEditValueChanged()
                End If

            Catch ex As Exception

            End Try
        End Set
    End Property

    <ComponentModel.Category("ucEX Options")>
    Property AllowNullInput As DefaultBoolean
        Set(value As DefaultBoolean)
            _AllowNullInput = value
            txtDate.Properties.AllowNullInput = _AllowNullInput
            ' Turning null input off also fills the editor with today's date, so it is not left
            ' empty.
            If _AllowNullInput = DefaultBoolean.False Then
                txtDate.DateTime = Today
            End If
        End Set
        Get
            Return _AllowNullInput
        End Get
    End Property
    Dim _AllowNullInput As DefaultBoolean = DefaultBoolean.Default
#End Region

#Region "EditorButtons"
    <ComponentModel.Category("ucEX Caption")>
    Property Caption As String
        Set(value As String)
            ' The label is refreshed before the layout is recomputed from its width.
            LabelControl.Text = value
            LabelControl.Refresh()
            SetDateControlLocation()
        End Set
        Get
            Return LabelControl.Text
        End Get
    End Property
    Dim _caption As String

    <ComponentModel.Category("ucEX Caption")>
    Property CaptionVisible As Boolean
        Set(value As Boolean)
            _captionVisible = value
            LabelControl.Visible = _captionVisible
            LabelControl.Refresh()
            SetDateControlLocation()
        End Set
        Get
            Return _captionVisible
        End Get
    End Property
    Dim _captionVisible As Boolean = True

    <ComponentModel.Category("ucEX Caption")>
    <ComponentModel.Browsable(False)>
    ReadOnly Property CaptionRealWidth As Integer
        Get
            ' Reports the label's current width, or -1 while the caption is hidden.
            If CaptionVisible Then
                CaptionRealWidth = LabelControl.Width
            Else
                CaptionRealWidth = -1
            End If
        End Get
    End Property
    Dim _captionRealWidth As Integer

    <ComponentModel.Category("ucEX Caption")>
    Property CaptionWidth As Integer
        Set(value As Integer)
            ' Acts as a minimum: LabelControlWidth raises the stored value to the label's real
            ' width, so a value of 27 with a 60-pixel label reads back as 60 after layout.
            _captionWidth = value
            SetDateControlLocation()
        End Set
        Get
            Return _captionWidth
        End Get
    End Property
    Dim _captionWidth As Integer = 27

    <ComponentModel.Category("ucEX Caption Position")>
    Property CaptionPosition() As ModuleUtils.enmDockTopLeft
        Set(Value As ModuleUtils.enmDockTopLeft)
            _CaptionPosition = Value
            SetDateControlLocation()
        End Set
        Get
            Return _CaptionPosition
        End Get
    End Property
    Dim _CaptionPosition As ModuleUtils.enmDockTopLeft = ModuleUtils.enmDockTopLeft.Left

    <ComponentModel.Category("ucEX Linked DateEx")>
    Property LinkedDateEx As ucDateEx
        Set(value As ucDateEx)
            ' An instance cannot link to itself; assigning Me is treated as clearing the link, and
            ' the equal button's visibility follows whether a link remains.
            If value Is Me Then
                value = Nothing
            End If
            _linkedDateEx = value
            If _linkedDateEx IsNot Nothing Then
                ButtonEqualVisible = True
            Else
                ButtonEqualVisible = False
            End If
        End Set
        Get
            Return _linkedDateEx
        End Get
    End Property
    Dim _linkedDateEx As ucDateEx

    <ComponentModel.Category("ucEX Buttons")>
    Property ButtonsMinusPlusVisible As Boolean
        Set(value As Boolean)
            _buttonsMinusPlusVisible = value
            ' Buttons are addressed by index, and txtDate_ButtonPressed uses the same ones: 1 and
            ' 2 step back and forward a day, 3 opens the offset menu, 4 copies the linked date.
            txtDate.Properties.Buttons(1).Visible = value
            txtDate.Properties.Buttons(2).Visible = value
        End Set
        Get
            Return _buttonsMinusPlusVisible
        End Get
    End Property
    Dim _buttonsMinusPlusVisible As Boolean = True

    <ComponentModel.Category("ucEX Buttons")>
    Property ButtonAddDaysVisible As Boolean
        Set(value As Boolean)
            _buttonAddDaysVisible = value
            txtDate.Properties.Buttons(3).Visible = value
        End Set
        Get
            Return _buttonAddDaysVisible
        End Get
    End Property
    Dim _buttonAddDaysVisible As Boolean = True


    <ComponentModel.Category("ucEX Buttons")>
    Property ButtonEqualVisible As Boolean
        Set(value As Boolean)
            ' Without a linked control the button is forced hidden whatever value is given, so
            ' showing it only works after LinkedDateEx is set.
            If _linkedDateEx IsNot Nothing Then
                _buttonEqualVisible = value
                txtDate.Properties.Buttons(4).Visible = value
            Else
                _buttonEqualVisible = False
                txtDate.Properties.Buttons(4).Visible = False

            End If
        End Set
        Get
            Return _buttonEqualVisible
        End Get
    End Property
    Dim _buttonEqualVisible As Boolean = False
#End Region

#Region "Layout"
    <ComponentModel.Category("ucEX Format")>
    Property DateDispalyFormat As String
        Set(value As String)
            _dateDispalyFormat = value
            ' The type is set to DateTime so the string is applied as a date format pattern.
            txtDate.Properties.DisplayFormat.FormatType = FormatType.DateTime
            txtDate.Properties.DisplayFormat.FormatString = value
        End Set
        Get
            Return _dateDispalyFormat
        End Get
    End Property
    Dim _dateDispalyFormat As String = "dd MMM yyyy"


    <ComponentModel.Category("ucEX Format")>
    Property DateEditFormat As String
        Set(value As String)
            _dateEditFormat = value
            txtDate.Properties.EditFormat.FormatType = FormatType.DateTime
            txtDate.Properties.EditFormat.FormatString = value
            ' The same string serves as edit format and as DateTime mask, so typing is constrained
            ' to the pattern shown while editing, e.g. the constructor's dd/MM/yyyy.
            txtDate.Properties.EditMask = value

            txtDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
            txtDate.Properties.Mask.EditMask = value


            txtDate.Invalidate()
        End Set
        Get
            Return _dateEditFormat
        End Get
    End Property
    Dim _dateEditFormat As String = "d"

    <ComponentModel.Category("ucEx Layout")>
    Property Indent As Integer
        Set(value As Integer)
            _indent = value
            ' Moves the label; with a side caption the editor then follows at label left plus
            ' caption width plus 6, and with the caption hidden the editor itself starts at the
            ' indent.
            LabelControl.Left = value
            SetDateControlLocation()
        End Set
        Get
            Return _indent
        End Get
    End Property
    Dim _indent As Integer = 0
#End Region


    '******************************************   SUPER TOOL TIP    *****************************
    '	http://www.devexpress.com/Support/Center/KB/p/3432.aspx
    '*****************************************************************************************************
    <ComponentModel.Category("ucEx ToolTip")>
    Property ToolTipTitle As String
        Set(value As String)
            _toolTipTitle = value
            ' A blank title discards the custom tooltip even if ToolTipText is set, so the
            ' generated format hint is shown instead.
            If value Is Nothing OrElse value Is DBNull.Value OrElse value.Trim = "" Then
                _ToolTip = Nothing
            Else
                ' Rebuilt as title, separator and the current text; the ToolTipText setter builds
                ' the same layout, so whichever of the two was set last decides whether a custom
                ' tooltip exists.
                _ToolTip = New SuperToolTip
                Dim item1 As New ToolTipTitleItem()
                Dim item2 As New ToolTipItem
                Dim item3 As New ToolTipSeparatorItem
                item1.Text = value
                item2.Text = ToolTipText
                _ToolTip.Items.Add(item1)
                _ToolTip.Items.Add(item3)
                _ToolTip.Items.Add(item2)
            End If

        End Set
        Get
            Return _toolTipTitle
        End Get
    End Property
    Dim _toolTipTitle As String

    <ComponentModel.Category("ucEx ToolTip")>
    Property ToolTipText As String
        Set(value As String)
            _toolTipText = value
            If value Is Nothing OrElse value Is DBNull.Value OrElse value.Trim = "" Then
                _ToolTip = Nothing
            Else
                _ToolTip = New SuperToolTip
                Dim item1 As New ToolTipTitleItem()
                Dim item2 As New ToolTipItem
                Dim item3 As New ToolTipSeparatorItem
                item1.Text = ToolTipTitle
                item2.Text = value
                _ToolTip.Items.Add(item1)
                _ToolTip.Items.Add(item3)
                _ToolTip.Items.Add(item2)
            End If
        End Set
        Get
            Return _toolTipText
        End Get
    End Property
    Dim _toolTipText As String


    ''' <summary>
    ''' When Nothing, the tooltip handler falls back to the generated format hint.
    ''' </summary>
    Private _ToolTip As SuperToolTip = Nothing
    ''' <summary>
    ''' Suppresses forwarding of the editor's change event while the constructor configures formats
    ''' and buttons.
    ''' </summary>
    Private isLoading As Boolean = True


    Public Sub New()

        ' Chiamata richiesta da Progettazione finestre.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.Height = txtDate.Height
        txtDate.Width = Me.Width - txtDate.Left

        ' Applied through the setters so the editor's format types, mask and patterns are
        ' configured; the edit format here replaces the field's initial d.
        DateDispalyFormat = "dd MMM yyyy"
        DateEditFormat = "dd/MM/yyyy"

        ' Reassigning the backing fields pushes their defaults into the editor buttons;
        ' ButtonEqualVisible hides button 4 because no link exists yet.
        ButtonAddDaysVisible = _buttonAddDaysVisible
        ButtonsMinusPlusVisible = _buttonsMinusPlusVisible
        ButtonEqualVisible = _buttonEqualVisible

        isLoading = False
    End Sub
    Private Sub ucDateEx_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Detaches the handlers attached in Load, matching the same items tagged days.
        For Each mnu As ToolStripMenuItem In ContextMenuStripAddDays.Items
            If mnu.Tag = "days" Then
                RemoveHandler mnu.Click, AddressOf ToolStripMenuItem_Click
            End If
        Next
    End Sub

    Private Sub ucDateEx_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Only menu items tagged days get the shared handler, which reads each item's caption as a
        ' day count.
        For Each mnu As ToolStripMenuItem In ContextMenuStripAddDays.Items
            If mnu.Tag = "days" Then
                AddHandler mnu.Click, AddressOf ToolStripMenuItem_Click
            End If
        Next
    End Sub

    Private Sub ucDateEx_Resize(sender As Object, e As EventArgs) Handles Me.Resize


        ' Height follows the editor: its own height in side layout, or label area plus editor when
        ' stacked; the editor stretches to the right edge.
        If CaptionPosition = ModuleUtils.enmDockTopLeft.Left Then
            Me.Height = txtDate.Height
        Else
            Me.Height = txtDate.Top + txtDate.Height
        End If

        txtDate.Width = Me.Width - txtDate.Left

    End Sub


    Private Sub txtDate_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDate.ButtonPressed
        Select Case e.Button.Index
            Case 1
                ' Stepping needs a current date, so an empty editor is left alone; going through
                ' Me.DateTime raises OnEditValueChanged.
                If txtDate.EditValue IsNot Nothing Then
                    Me.DateTime = txtDate.DateTime.AddDays(-1)
                End If
            Case 2
                If txtDate.EditValue IsNot Nothing Then
                    Me.DateTime = txtDate.DateTime.AddDays(+1)
                End If
            Case 3
                Dim _locationAddCpy As Point = IIf(TypeOf (sender) Is Control, CType(sender, Control), Nothing).PointToClient(MousePosition)
                ' Opens the offset menu at the cursor's screen position.
                ContextMenuStripAddDays.Show(MousePosition)
            Case 4
                If _linkedDateEx IsNot Nothing Then
                    ' Copies the linked control's date through its DateTime property, which raises
                    ' this control's change event when the value differs.
                    Me.DateTime = _linkedDateEx.DateTime
                End If
        End Select

    End Sub

    Private Sub FirstDayOfMonthToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FirstDayOfMonthToolStripMenuItem.Click
        ' An empty editor starts from today; the day becomes 1 while hours, minutes and seconds
        ' are kept.
        If txtDate.EditValue Is Nothing Then txtDate.DateTime = Today
        txtDate.DateTime = New Date(Year(txtDate.DateTime), Month(txtDate.DateTime), 1, Hour(txtDate.DateTime), Minute(txtDate.DateTime), Second(txtDate.DateTime))

    End Sub
    Private Sub LastDayOfMonthToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LastDayOfMonthToolStripMenuItem.Click
        If txtDate.EditValue Is Nothing Then txtDate.DateTime = Today
        ' Last day is the first of the month plus one month minus one day, e.g. the 15th of a
        ' 30-day month becomes the 1st, then the 1st of the next month, then the 30th, keeping the
        ' time of day.
        txtDate.DateTime = New Date(Year(txtDate.DateTime), Month(txtDate.DateTime), 1, Hour(txtDate.DateTime), Minute(txtDate.DateTime), Second(txtDate.DateTime)).AddMonths(1).AddDays(-1)
    End Sub

    Private Sub txtDate_EditValueChanged(sender As Object, e As EventArgs) Handles txtDate.EditValueChanged
        ' Typed or picked dates and the month menu items reach the outside only through this
        ' handler, since they set the editor directly.
        If Not isLoading Then RaiseEvent OnEditValueChanged()
    End Sub

    Private Sub ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim mnuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        If txtDate.EditValue IsNot Nothing Then
            ' The item's caption is the offset, e.g. a caption of -7 moves the date back a week;
            ' non-numeric text makes Convert.ToInt32 throw.
            Me.DateTime = txtDate.DateTime.AddDays(Convert.ToInt32(mnuItem.Text))
        End If
    End Sub


    Private Function LabelControlWidth() As Integer
        ' Raises the stored caption width to at least the label's real width and returns it; a
        ' hidden caption reports -1, which leaves the stored width unchanged.
        If _captionWidth < CaptionRealWidth Then
            _captionWidth = CaptionRealWidth
        End If
        LabelControlWidth = _captionWidth
    End Function
    Private Sub SetDateControlLocation()
        If Not CaptionVisible Then
            txtDate.Top = 0
            txtDate.Left = _indent
            ' With the caption hidden, the editor takes the control's width from the indent to the
            ' right edge.
            txtDate.Width = Me.Width - _indent
            Me.Height = txtDate.Height
        Else
            If CaptionPosition = ModuleUtils.enmDockTopLeft.Left Then
                _captionWidth = LabelControlWidth()

                txtDate.Top = 0

                ' A 6-pixel gap follows the caption column, e.g. label at 0 with width 27 puts the
                ' editor at 33; the control's width is then set to end at the editor's right edge
                ' rather than resizing the editor.
                txtDate.Left = LabelControl.Left + _captionWidth + 6
                Me.Width = txtDate.Left + txtDate.Width
                Me.Height = txtDate.Height
            Else
                _captionWidth = LabelControlWidth()

                ' Stacked layout: the editor sits 4 pixels below the label, aligned to its left
                ' edge, and the control takes the wider of the two.
                txtDate.Top = LabelControl.Top + LabelControl.Height + 4
                txtDate.Left = LabelControl.Left
                Me.Width = Math.Max(txtDate.Left + txtDate.Width, LabelControl.Left + LabelControl.Width)
                Me.Height = txtDate.Top + txtDate.Height
            End If
        End If
    End Sub
    ''' <summary>
    ''' Counts DBNull as empty alongside Nothing, and within this class it is used in place of
    ''' Visual Basic's own IsNothing by the value comparisons above.
    ''' </summary>
    Private Function IsNothing(Value As Object) As Boolean
        If Value Is DBNull.Value OrElse Value Is Nothing Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub txtDate_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDate.KeyDown
        ' Re-raised with this control as sender, so handlers see the user control rather than the
        ' inner editor.
        RaiseEvent KeyDown(Me, e)
    End Sub
    Private Sub txtDate_Validated(sender As Object, e As EventArgs) Handles txtDate.Validated
        RaiseEvent Validated(Me, e)
    End Sub

    Private Sub ToolTipController1_GetActiveObjectInfo(ByVal sender As System.Object, ByVal e As DevExpress.Utils.ToolTipControllerGetActiveObjectInfoEventArgs) Handles ToolTipController1.GetActiveObjectInfo
        ' Supplies tooltip content only for the inner editor: the custom tooltip when one was
        ' built, otherwise a generated hint listing both formats; the Finally assigns whatever
        ' info was built before any failure.
        If e.SelectedControl Is txtDate Then
            Dim info As ToolTipControlInfo = Nothing
            Try
                If _ToolTip Is Nothing Then
                    info = New ToolTipControlInfo(txtDate, GetHintText())
                    info.ToolTipType = ToolTipType.SuperTip
                    info.SuperTip = GetHintSuperToolTip()
                Else
                    info = New ToolTipControlInfo(txtDate, ToolTipTitle)
                    info.ToolTipType = ToolTipType.SuperTip
                    info.SuperTip = _ToolTip
                End If
            Finally
                e.Info = info
            End Try
        End If
    End Sub
    Private Function GetHintText() As String
        Try
            ' {0} is a line break between the two lines, giving e.g. Display format: dd MMM yyyy
            ' over Edit format: dd/MM/yyyy.
            Return String.Format("Display format: {1}{0}Edit format: {2}", vbCrLf, DateDispalyFormat, DateEditFormat)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Function GetHintSuperToolTip() As SuperToolTip
        Try
            ' Same text as GetHintText, laid out as a title reading Date, a separator, then the
            ' body.
            Dim superTip As SuperToolTip = New SuperToolTip()
            Dim item1 As ToolTipTitleItem = New ToolTipTitleItem()
            Dim item2 As ToolTipItem = New ToolTipItem()
            item1.Text = "Date"
            item2.Text = String.Format("Display format: {1}{0}Edit format: {2}", vbCrLf, DateDispalyFormat, DateEditFormat)
            Dim separator As ToolTipSeparatorItem = New ToolTipSeparatorItem()
            superTip.Items.Add(item1)
            superTip.Items.Add(separator)
            superTip.Items.Add(item2)
            Return superTip
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Sub SetDateMinValue(_date As Date)
        ' The bound goes straight to the editor; this control keeps no copy of it.
        txtDate.Properties.MinValue = _date
    End Sub
    Sub SetDateMaxValue(_date As Date)
        txtDate.Properties.MaxValue = _date
    End Sub
End Class
End Namespace
