' Combines two date editors, UcDateExStart and UcDateExEnd, into one period picker. Most
' properties forward to one or both editors, and the option properties also keep a copy in a
' private field so the getter can return it. Each layout-related setter, and the Resize handler,
' ends by reassigning Horizontal, whose setter sizes and positions the two editors and the
' separator label from the current Width, Space, Indent and separator state. Events from each
' editor are raised again twice, once as an editor-specific event and once as a shared one, and
' CheckDates validates the pair before the dates are used.
Imports DevExpress.Utils
Imports MyLibUtils.MyMsgBox
Imports MyTSpLibObj.Utils.ModuleUtils

Namespace MyTSpLibObj
Public Class ucPeriodEx

    ''' <summary>
    ''' These carry no arguments, so handlers read the new values through DateStart, DateEnd or the
    ''' EditValue properties.
    ''' </summary>
    Public Event OnEditValueChangedDateStart()
    Public Event OnEditValueChangedDateEnd()
    Public Event OnEditValueChanged()

    ''' <summary>
    ''' The editor-specific KeyDown and Validated events pass this control as sender, while the
    ''' shared KeyDown and Validated pass the inner editor that fired, so a shared handler can tell
    ''' the two sides apart.
    ''' </summary>
    Public Event KeyDownDateStart(sender As Object, e As System.Windows.Forms.KeyEventArgs)
    Public Event ValidatedDateStart(sender As Object, e As EventArgs)
    Public Event KeyDownDateEnd(sender As Object, e As System.Windows.Forms.KeyEventArgs)
    Public Event ValidatedDateEnd(sender As Object, e As EventArgs)
    Public Event KeyDown(sender As Object, e As KeyEventArgs)
    Public Event Validated(sender As Object, e As EventArgs)

#Region "Property"

    ''' <summary>
    ''' Browsable(False) hides this from the property grid; it reads and writes the same editor
    ''' value as DateStart.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.Category("ucEx Date Start")> Public Property DateExStart As DateTime
        Get
            Return UcDateExStart.DateTime
        End Get
        Set(value As DateTime)
            UcDateExStart.DateTime = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.Category("ucEx Date End")> Public Property DateExEnd As DateTime
        Get
            Return UcDateExEnd.DateTime
        End Get
        Set(value As DateTime)
            UcDateExEnd.DateTime = value
        End Set
    End Property

    <System.ComponentModel.Category("ucEx Date Start")> Public Property DateStart As DateTime
        Get
            Return UcDateExStart.DateTime
        End Get
        Set(value As DateTime)
            UcDateExStart.DateTime = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the raw EditValue as Object so an empty editor can be seen as Nothing; CheckDates
    ''' treats Nothing here as no start date selected.
    ''' </summary>
    <System.ComponentModel.Category("ucEx Date Start")> Public Property DateStartEditValue As Object
        Get
            Return UcDateExStart.EditValue
        End Get
        Set(value As Object)
            UcDateExStart.EditValue = value
        End Set
    End Property

    <System.ComponentModel.Category("ucEx Date End")> Public Property DateEnd As DateTime
        Get
            Return UcDateExEnd.DateTime
        End Get
        Set(value As DateTime)
            UcDateExEnd.DateTime = value
        End Set
    End Property

    <System.ComponentModel.Category("ucEx Date End")> Public Property DateEndEditValue As Object
        Get
            Return UcDateExEnd.EditValue
        End Get
        Set(value As Object)
            UcDateExEnd.EditValue = value
        End Set
    End Property

    ''' <summary>
    ''' A hidden duplicate of DateStartTicks that reads and writes the same editor value.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.Category("ucEx Date Start")> Public Property DateExStartTicks As Long
        Get
            Return UcDateExStart.DateTimeTicks
        End Get
        Set(value As Long)
            UcDateExStart.DateTimeTicks = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.Category("ucEx Date End")> Public Property DateExEndTicks As Long
        Get
            Return UcDateExEnd.DateTimeTicks
        End Get
        Set(value As Long)
            UcDateExEnd.DateTimeTicks = value
        End Set
    End Property

    <System.ComponentModel.Category("ucEx Date Start")> Public Property DateStartTicks As Long
        Get
            Return UcDateExStart.DateTimeTicks
        End Get
        Set(value As Long)
            UcDateExStart.DateTimeTicks = value
        End Set
    End Property

    <System.ComponentModel.Category("ucEx Date End")> Public Property DateEndTicks As Long
        Get
            Return UcDateExEnd.DateTimeTicks
        End Get
        Set(value As Long)
            UcDateExEnd.DateTimeTicks = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as Default, and the constructor never assigns it, so the editors keep their own
    ''' setting until this property is set.
    ''' </summary>
    Private _AllowNullInput As DefaultBoolean = DefaultBoolean.Default
    <System.ComponentModel.Category("ucEx Options")> Public Property AllowNullInput As DefaultBoolean
        Get
            Return _AllowNullInput
        End Get
        Set(value As DefaultBoolean)
            _AllowNullInput = value
            UcDateExStart.AllowNullInput = _AllowNullInput
            UcDateExEnd.AllowNullInput = _AllowNullInput
            ' Only False forces both editors to Today so neither is left empty once nulls are
            ' disallowed; True and Default leave the current values alone.
            If _AllowNullInput = DefaultBoolean.False Then
                UcDateExStart.DateTime = Today
                UcDateExEnd.DateTime = Today
            End If
        End Set
    End Property

    <System.ComponentModel.Category("ucEx Caption")> Public Property CaptionStart As String
        Get
            Return UcDateExStart.Caption
        End Get
        Set(value As String)
            UcDateExStart.Caption = value
        End Set
    End Property

    <System.ComponentModel.Category("ucEx Caption")> Public Property CaptionEnd As String
        Get
            Return UcDateExEnd.Caption
        End Get
        Set(value As String)
            UcDateExEnd.Caption = value
        End Set
    End Property

    Private _captionStartVisible As Boolean = True
    <System.ComponentModel.Category("ucEx Caption")> Public Property CaptionStartVisible As Boolean
        Get
            Return _captionStartVisible
        End Get
        Set(value As Boolean)
            _captionStartVisible = value
            UcDateExStart.CaptionVisible = _captionStartVisible
            ' With captions on top, both editors must show or hide their captions together, so the
            ' other side's field and editor are mirrored; with captions on the left each side is
            ' independent.
            If _CaptionPosition = enmDockTopLeft.Top Then
                _captionEndVisible = _captionStartVisible
                UcDateExEnd.CaptionVisible = _captionStartVisible
            End If
            Horizontal = _horizontal
        End Set
    End Property

    Private _captionEndVisible As Boolean = True
    <System.ComponentModel.Category("ucEx Caption")> Public Property CaptionEndVisible As Boolean
        Get
            Return _captionEndVisible
        End Get
        Set(value As Boolean)
            _captionEndVisible = value
            UcDateExEnd.CaptionVisible = _captionEndVisible
            If _CaptionPosition = enmDockTopLeft.Top Then
                _captionStartVisible = _captionEndVisible
                UcDateExStart.CaptionVisible = _captionEndVisible
            End If
            Horizontal = _horizontal
        End Set
    End Property

    Private _captionStartWidth As Integer = 27
    <System.ComponentModel.Category("ucEx Caption")> Public Property CaptionStartWidth As Integer
        Get
            ' The getter refreshes the cached field from the editor, so it reports the width the
            ' editor really has; 27 only stands until the first read or write.
            _captionStartWidth = UcDateExStart.CaptionWidth
            Return _captionStartWidth
        End Get
        Set(value As Integer)
            _captionStartWidth = value
            UcDateExStart.CaptionWidth = value
        End Set
    End Property

    Private _captionEndWidth As Integer = 27
    <System.ComponentModel.Category("ucEx Caption")> Public Property CaptionEndWidth As Integer
        Get
            _captionEndWidth = UcDateExEnd.CaptionWidth
            Return _captionEndWidth
        End Get
        Set(value As Integer)
            _captionEndWidth = value
            UcDateExEnd.CaptionWidth = value
        End Set
    End Property

    Private _CaptionPosition As enmDockTopLeft = enmDockTopLeft.Left
    <System.ComponentModel.Category("ucEx Caption Position")> Public Property CaptionPosition As enmDockTopLeft
        Get
            Return _CaptionPosition
        End Get
        Set(value As enmDockTopLeft)
            _CaptionPosition = value
            UcDateExStart.CaptionPosition = value
            UcDateExEnd.CaptionPosition = value
            ' Top captions and the separator label don't combine, so the separator is cleared here
            ' and the layout pass below hides the label.
            If value = enmDockTopLeft.Top Then
                _separator = False
            End If
            Horizontal = _horizontal
        End Set
    End Property

    Private _buttonsMinusPlusVisible As Boolean = True
    <System.ComponentModel.Category("ucEx Buttons")> Public Property ButtonsMinusPlusVisible As Boolean
        Get
            Return _buttonsMinusPlusVisible
        End Get
        Set(value As Boolean)
            _buttonsMinusPlusVisible = value
            UcDateExStart.ButtonsMinusPlusVisible = value
            UcDateExEnd.ButtonsMinusPlusVisible = value
        End Set
    End Property

    Private _buttonAddDaysVisible As Boolean = False
    <System.ComponentModel.Category("ucEx Buttons")> Public Property ButtonAddDaysVisible As Boolean
        Get
            Return _buttonAddDaysVisible
        End Get
        Set(value As Boolean)
            _buttonAddDaysVisible = value
            UcDateExStart.ButtonAddDaysVisible = value
            UcDateExEnd.ButtonAddDaysVisible = value
        End Set
    End Property

    Private _buttonEqualVisible As Boolean = True
    <System.ComponentModel.Category("ucEx Buttons")> Public Property ButtonEqualVisible As Boolean
        Get
            Return _buttonEqualVisible
        End Get
        Set(value As Boolean)
            _buttonEqualVisible = value
            UcDateExStart.ButtonEqualVisible = value
            UcDateExEnd.ButtonEqualVisible = value
        End Set
    End Property

    ''' <summary>
    ''' The display format is used when the editor shows a date and the edit format while typing;
    ''' the constructor fills in defaults for both.
    ''' </summary>
    Private _dateDispalyFormat As String
    <System.ComponentModel.Category("ucEx Fromat")> Public Property DateDispalyFormat As String
        Get
            Return _dateDispalyFormat
        End Get
        Set(value As String)
            _dateDispalyFormat = value
            UcDateExStart.DateDispalyFormat = value
            UcDateExEnd.DateDispalyFormat = value
        End Set
    End Property

    Private _dateEditFormat As String
    <System.ComponentModel.Category("ucEx Fromat")> Public Property DateEditFormat As String
        Get
            Return _dateEditFormat
        End Get
        Set(value As String)
            _dateEditFormat = value
            UcDateExStart.DateEditFormat = value
            UcDateExEnd.DateEditFormat = value
        End Set
    End Property

    Private _horizontal As Boolean = True
    <System.ComponentModel.Category("ucEx Layout")> Public Property Horizontal As Boolean
        Get
            Return _horizontal
        End Get
        Set(value As Boolean)
            _horizontal = value
            If _horizontal = True Then
                ' The horizontal row is one editor tall; its height comes from the start editor
                ' only.
                Height = UcDateExStart.Height
                Dim w As Integer = CInt((Width - UcDateExStart.Left - UcDateExStart.Left - _space) / 2)

                ' The left margin (UcDateExStart.Left) is subtracted once, so the right edge gets
                ' no matching margin.
                If _separator = True Then
                    ' Row is Start, gap, label, gap, End: Width 400, Left 0, Space 4 and a label
                    ' 10 wide give (400-0-4-4-10)/2 = 191, and End.Left = 0+191+4+10+4 = 209, so
                    ' End ends exactly at 400.
                    w = CInt((Width - UcDateExStart.Left - _space - _space - lblSeparator.Width) / 2)
                Else
                    ' Width 400, Left 0, Space 7 give 393/2 = 196.5, which CInt rounds to even as
                    ' 196; End.Left becomes 203 and End ends at 399.
                    w = CInt((Width - UcDateExStart.Left - _space) / 2)
                End If
                UcDateExStart.Width = w
                UcDateExEnd.Width = w

                UcDateExEnd.Top = UcDateExStart.Top
                ' The label is placed right after the start editor even when hidden, so turning it
                ' on later needs only another layout pass.
                lblSeparator.Left = UcDateExStart.Left + UcDateExStart.Width + _space
                If _separator = True Then
                    UcDateExEnd.Left = UcDateExStart.Left + UcDateExStart.Width + _space + lblSeparator.Width + _space
                Else
                    UcDateExEnd.Left = UcDateExStart.Left + UcDateExStart.Width + _space
                End If
            Else
                ' A vertical layout has no separator; the field is cleared, so after switching
                ' back to horizontal it stays off until Separator is set again.
                _separator = False
                ' Height covers both editors plus one gap. Each editor takes the full width less
                ' its Left and Space.
                Height = UcDateExStart.Height + _space + UcDateExEnd.Height
                UcDateExEnd.Left = UcDateExStart.Left
                UcDateExEnd.Top = UcDateExStart.Top + UcDateExStart.Height + _space
                UcDateExStart.Width = Width - UcDateExStart.Left - _space
                UcDateExEnd.Width = UcDateExStart.Width
            End If
            ' Label visibility follows the field after every layout pass, whichever branch cleared
            ' it.
            lblSeparator.Visible = _separator
        End Set
    End Property

    ''' <summary>
    ''' Default gap between the editors; setting Separator to True overwrites it with 4.
    ''' </summary>
    Private _space As Integer = 7
    <System.ComponentModel.Category("ucEx Layout")> Public Property Space As Integer
        Get
            Return _space
        End Get
        Set(value As Integer)
            _space = value
            Horizontal = _horizontal
        End Set
    End Property

    Private _indent As Integer = 0
    <System.ComponentModel.Category("ucEx Layout")> Public Property Indent As Integer
        Get
            Return _indent
        End Get
        Set(value As Integer)
            _indent = value
            ' Only the start editor is moved; both layout branches then place the end editor and
            ' compute widths from UcDateExStart.Left.
            UcDateExStart.Left = value
            Horizontal = _horizontal
        End Set
    End Property

    Private _separator As Boolean
    <System.ComponentModel.Category("ucEx Layout")> Public Property Separator As Boolean
        Get
            Return _separator
        End Get
        Set(value As Boolean)
            ' The requested value survives only in a horizontal layout without top captions;
            ' otherwise it is forced False.
            _separator = value
            If _horizontal = False Then
                _separator = False
            ElseIf _CaptionPosition = enmDockTopLeft.Top Then
                _separator = False
            End If
            lblSeparator.Visible = _separator
            ' Turning the separator on resets the gap to 4 and discards an earlier Space, so a
            ' custom gap must be set after Separator.
            If _separator = True Then _space = 4
            Horizontal = _horizontal
        End Set
    End Property

    Private _StartDateToolTipTitle As String
    <System.ComponentModel.Category("ucEx ToolTip")> Public Property StartDateToolTipTitle As String
        Get
            Return _StartDateToolTipTitle
        End Get
        Set(value As String)
            _StartDateToolTipTitle = value
            UcDateExStart.ToolTipTitle = value
        End Set
    End Property

    Private _StartDateToolTipText As String
    <System.ComponentModel.Category("ucEx ToolTip")> Public Property StartDateToolTipText As String
        Get
            Return _StartDateToolTipText
        End Get
        Set(value As String)
            _StartDateToolTipText = value
            UcDateExStart.ToolTipText = value
        End Set
    End Property

    Private _EndDateToolTipTitle As String
    <System.ComponentModel.Category("ucEx ToolTip")> Public Property EndDateToolTipTitle As String
        Get
            Return _EndDateToolTipTitle
        End Get
        Set(value As String)
            _EndDateToolTipTitle = value
            UcDateExEnd.ToolTipTitle = value
        End Set
    End Property

    Private _EndDateToolTipText As String
    <System.ComponentModel.Category("ucEx ToolTip")> Public Property EndDateToolTipText As String
        Get
            Return _EndDateToolTipText
        End Get
        Set(value As String)
            _EndDateToolTipText = value
            UcDateExEnd.ToolTipText = value
        End Set
    End Property

#End Region

#Region "Sub New"

    ''' <summary>
    ''' Field initializers only set the private fields, so each default is pushed into the editors
    ''' here through its setter after InitializeComponent has created them.
    ''' </summary>
    Sub New()
        InitializeComponent()
        DateDispalyFormat = "dd MMM yyyy"
        DateEditFormat = "dd/MM/yyyy"
        ButtonAddDaysVisible = _buttonAddDaysVisible
        ButtonsMinusPlusVisible = _buttonsMinusPlusVisible
        ButtonEqualVisible = _buttonEqualVisible
        ' Self-assignment runs the Indent setter so the start editor's Left matches _indent (0 by
        ' default) before the first layout pass.
        Indent = Indent
        Horizontal = _horizontal

        ' No setter has changed _AllowNullInput at this point, so it is still Default and both
        ' editors start at zero ticks; a later AllowNullInput = False replaces these with Today.
        If _AllowNullInput <> DefaultBoolean.False Then
            UcDateExStart.DateTimeTicks = 0
            UcDateExEnd.DateTimeTicks = 0
        End If
    End Sub

#End Region

#Region "Event"

    Private Sub ucPeriodEx_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    ''' <summary>
    ''' Widths are derived from the control's Width, so every resize repeats the layout with the
    ''' current orientation.
    ''' </summary>
    Private Sub ucPeriodEx_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Horizontal = _horizontal
    End Sub

    ''' <summary>
    ''' Each key press surfaces twice: first through the editor-specific event, then through the
    ''' shared one.
    ''' </summary>
    Private Sub UcDateExStart_KeyDown(sender As Object, e As KeyEventArgs) Handles UcDateExStart.KeyDown
        RaiseEvent KeyDownDateStart(Me, e)
        RaiseEvent KeyDown(sender, e)
    End Sub

    Private Sub UcDateExStart_Validated(sender As Object, e As EventArgs) Handles UcDateExStart.Validated
        RaiseEvent ValidatedDateStart(Me, e)
        RaiseEvent Validated(sender, e)
    End Sub

    ''' <summary>
    ''' A change in either editor fires its own event first and then OnEditValueChanged, so a
    ''' handler on the shared event runs for both sides.
    ''' </summary>
    Private Sub UcDateExStart_OnEditValueChanged() Handles UcDateExStart.OnEditValueChanged
        RaiseEvent OnEditValueChangedDateStart()
        RaiseEvent OnEditValueChanged()
    End Sub

    Private Sub UcDateExEnd_KeyDown(sender As Object, e As KeyEventArgs) Handles UcDateExEnd.KeyDown
        RaiseEvent KeyDownDateEnd(Me, e)
        RaiseEvent KeyDown(sender, e)
    End Sub

    Private Sub UcDateExEnd_Validated(sender As Object, e As EventArgs) Handles UcDateExEnd.Validated
        RaiseEvent ValidatedDateEnd(Me, e)
        RaiseEvent Validated(sender, e)
    End Sub

    Private Sub UcDateExEnd_OnEditValueChanged() Handles UcDateExEnd.OnEditValueChanged
        RaiseEvent OnEditValueChangedDateEnd()
        RaiseEvent OnEditValueChanged()
    End Sub

#End Region

#Region "Public"

    ''' <summary>
    ''' Checks in a fixed order (start present, end present, start not after end) and stops at the
    ''' first failure, so only one message is shown; passing True suppresses the message box and
    ''' just returns the result.
    ''' </summary>
    Public Function CheckDates(Optional bDontShowMessageBox As Boolean = False) As Boolean
        If DateStartEditValue Is Nothing Then
            If Not bDontShowMessageBox Then MyMsgBox("No Start Date selected!?", MsgBoxStyle.Critical)
            Return False
        ElseIf DateEndEditValue Is Nothing Then
            If Not bDontShowMessageBox Then MyMsgBox("No End Date selected!?", MsgBoxStyle.Critical)
            Return False
        ElseIf DateStart > DateEnd Then
            If Not bDontShowMessageBox Then MyMsgBox("Start Date can't be greater than End Date!", MsgBoxStyle.Critical)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' These bounds are applied to one editor at a time and do not link the two; keeping the start
    ''' before the end is left to CheckDates.
    ''' </summary>
    Public Sub SetDateStartMinValue(_date As DateTime)
        UcDateExStart.SetDateMinValue(_date)
    End Sub

    Public Sub SetDateStartMaxValue(_date As DateTime)
        UcDateExStart.SetDateMaxValue(_date)
    End Sub

    Public Sub SetDateEndMinValue(_date As DateTime)
        UcDateExEnd.SetDateMinValue(_date)
    End Sub

    Public Sub SetDateEndtMaxValue(_date As DateTime)
        UcDateExEnd.SetDateMaxValue(_date)
    End Sub

#End Region

End Class
End Namespace
