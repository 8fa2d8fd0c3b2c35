' Stand-in for DevExpress.XtraEditors (not to be had here): plain WinForms controls, called members only.
Namespace DevExpress.XtraEditors

    Public Class XtraForm
        Inherits Form
        ''' <summary>
        ''' AllowFormSkin and LookAndFeel are only stored in this stub, and the form stays a plain
        ''' WinForms form; DevExpress paints an XtraForm with its skin.
        ''' </summary>
        Public Overridable Property AllowFormSkin As Boolean = True
        Public Property CloseBox As Boolean = True
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property IconOptions As New FormIconOptions(Me)
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    ''' <summary>The form's icon: Icon sets the form's own icon.</summary>
    Public Class FormIconOptions
        Private ReadOnly mForm As Form
        Public Sub New(ByVal f As Form)
            mForm = f
        End Sub
        Public Property Image As Image
        Public Property LargeImage As Image
        Public Property ShowIcon As Boolean = True
        Public Property Icon As Icon
            Get
                Return mForm.Icon
            End Get
            Set(value As Icon)
                If value IsNot Nothing Then mForm.Icon = value
            End Set
        End Property
    End Class

    Public Class XtraUserControl
        Inherits UserControl
        ' Mono scales only the location of a child user control that scales itself (it did so in its own
        ' InitializeComponent, before the host set the size it designed); WinForms scales its size as well.
        Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
            If specified = BoundsSpecified.Location Then specified = BoundsSpecified.All
            MyBase.ScaleControl(factor, specified)
        End Sub
    End Class

    Public Enum ImageLocation
        [Default]
        TopCenter
        TopLeft
        TopRight
        MiddleCenter
        MiddleLeft
        MiddleRight
        BottomCenter
        BottomLeft
        BottomRight
    End Enum

    Public Class SimpleButtonImageOptions
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property Location As ImageLocation
    End Class

    Public Class SimpleButton
        Inherits Button
        Public Property ImageLocation As ImageLocation
        ''' <summary>
        ''' Neither ImageOptions nor ImageLocation reaches the painting in this stub, so the button
        ''' shows only its text; DevExpress draws the image at the chosen location.
        ''' </summary>
        Public ReadOnly Property ImageOptions As New SimpleButtonImageOptions
        ''' <summary>
        ''' The ToolTip is stored but never shown in this stub; DevExpress shows it when the mouse
        ''' rests on the button.
        ''' </summary>
        Public Property ToolTip As String = ""
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property StyleController As Object

        ' Mono leaves a button's text out when the button is no higher than the text and its padding (8 px): drawn here then.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ClientSize.Height - 8 <= Font.Height AndAlso Text <> "" Then DrawCaption(Me, e.Graphics, Text)
        End Sub

        ''' <summary>The caption centred on the button, grey while it is disabled.</summary>
        Friend Shared Sub DrawCaption(ByVal b As Button, ByVal g As Graphics, ByVal caption As String)
            TextRenderer.DrawText(g, caption, b.Font, b.ClientRectangle, If(b.Enabled, b.ForeColor, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding)
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
        Public Sub New()
            AutoSize = True
        End Sub
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property AllowHtmlString As Boolean
        Public Property ToolTip As String = ""
        ''' <summary>
        ''' AutoSizeMode is ignored in this stub, and the label keeps the AutoSize = True set in its
        ''' constructor whatever mode is given; in DevExpress a mode of None keeps the label at its
        ''' designed size.
        ''' </summary>
        Public Property AutoSizeMode As LabelAutoSizeMode

        ' The appearance's font and colours where its options ask for them (set before the label is shown, as the designer does);
        ' the text opaque, as GDI draws it (the Transparent text of ucScheduleChannelsDates' red lblClose is white).
        Protected Overrides Sub OnCreateControl()
            If Appearance.Options.UseFont Then Font = Appearance.Font
            If Appearance.Options.UseForeColor Then ForeColor = Color.FromArgb(255, Appearance.ForeColor)
            If Appearance.Options.UseBackColor Then BackColor = Appearance.BackColor
            MyBase.OnCreateControl()
        End Sub

        ' A transparent label shows the sibling controls beneath it too (ucTimerProgressBar's time over its bar), not only its parent.
        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            If BackColor.A = 255 OrElse Parent Is Nothing Then Return
            Dim mine = Parent.Controls.GetChildIndex(Me)
            For Each c In Parent.Controls.Cast(Of Control)().Skip(mine + 1).Reverse().Where(Function(x) x.Visible AndAlso x.Bounds.IntersectsWith(Bounds))
                Using b As New Bitmap(c.Width, c.Height)
                    c.DrawToBitmap(b, New Rectangle(Point.Empty, c.Size))
                    e.Graphics.DrawImage(b, c.Left - Left, c.Top - Top)
                End Using
            Next
        End Sub

        ' With AllowHtmlString the text's tags (<b>, <br> ...) are not shown, only what they mark.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If Not AllowHtmlString OrElse Not Text.Contains("<") Then
                MyBase.OnPaint(e)
                Return
            End If
            Dim plain = System.Text.RegularExpressions.Regex.Replace(System.Text.RegularExpressions.Regex.Replace(Text, "<br\s*/?>", vbCrLf, System.Text.RegularExpressions.RegexOptions.IgnoreCase), "<[^>]+>", "")
            TextRenderer.DrawText(e.Graphics, plain, Font, ClientRectangle, ForeColor, TextFormatFlags.Left Or TextFormatFlags.WordBreak)
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        ''' <summary>Shown as the panel's background image.</summary>
        Public Property ContentImage As Image
            Get
                Return BackgroundImage
            End Get
            Set(value As Image)
                BackgroundImage = value
            End Set
        End Property
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements System.ComponentModel.ISupportInitialize
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceCaption As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ' Header buttons: a strip of buttons at the top; a click raises CustomButtonClick, a check
        ' button also toggles Checked and raises CustomButtonChecked/Unchecked.
        Public Event CustomButtonClick As DevExpress.XtraBars.Docking2010.BaseButtonEventHandler
        Public Event CustomButtonChecked As DevExpress.XtraBars.Docking2010.BaseButtonEventHandler
        Public Event CustomButtonUnchecked As DevExpress.XtraBars.Docking2010.BaseButtonEventHandler
        Public Property CaptionLocation As DevExpress.Utils.Locations
        Public Property CustomHeaderButtonsLocation As DevExpress.Utils.GroupElementLocation
        ''' <summary>
        ''' AllowHtmlText and CaptionLocation are only stored in this stub, so the caption is the
        ''' GroupBox's plain text at its top; DevExpress honours both.
        ''' </summary>
        Public Property AllowHtmlText As Boolean
        Private mHeaderButtons As DevExpress.XtraEditors.ButtonPanel.BaseButtonCollection
        Private mHeader As FlowLayoutPanel
        Public ReadOnly Property CustomHeaderButtons As DevExpress.XtraEditors.ButtonPanel.BaseButtonCollection
            Get
                If mHeaderButtons Is Nothing Then mHeaderButtons = New DevExpress.XtraEditors.ButtonPanel.BaseButtonCollection(AddressOf ShowHeaderButtons)
                Return mHeaderButtons
            End Get
        End Property
        Private Sub ShowHeaderButtons()
            If mHeader Is Nothing Then
                ' In the caption line at the right, as DevExpress draws them: docked, the strip would push the group's body down.
                mHeader = New FlowLayoutPanel With {.WrapContents = False, .FlowDirection = FlowDirection.RightToLeft,
                    .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .Padding = Padding.Empty, .Margin = Padding.Empty}
                Controls.Add(mHeader)
            End If
            mHeader.Controls.Clear()
            For Each b As DevExpress.XtraEditors.ButtonPanel.IBaseButton In mHeaderButtons
                Dim p = b.Properties
                Dim c As ButtonBase
                If p.Style = DevExpress.XtraBars.Docking2010.ButtonStyle.CheckButton Then
                    c = New CheckBox With {.Appearance = System.Windows.Forms.Appearance.Button, .Checked = p.Checked}
                Else
                    c = New Button()
                End If
                c.Text = If(String.IsNullOrWhiteSpace(p.Caption), p.ToolTip, p.Caption.Trim())
                c.AutoSize = True
                c.Margin = New Padding(2, 0, 0, 0)
                c.Visible = p.Visible
                c.Enabled = p.Enabled
                AddHandler c.Click, Sub() OnHeaderButtonClick(b, c)
                mHeader.Controls.Add(c)
            Next
            PlaceHeader()
        End Sub
        ' Sized here where it fits in the caption line: the strip's AutoSize leaves it a few pixels high under Mono once the host scales.
        Private Sub PlaceHeader()
            Dim w = mHeader.Controls.Cast(Of Control).Sum(Function(x) x.PreferredSize.Width + 2) + 2
            Dim h = mHeader.Controls.Cast(Of Control).Select(Function(x) x.PreferredSize.Height).DefaultIfEmpty(0).Max()
            If w + 6 > ClientSize.Width Then ' too narrow for one line: a wrapping strip on top of the body
                If mHeader.Dock <> DockStyle.Top Then
                    mHeader.WrapContents = True
                    mHeader.AutoSize = True
                    mHeader.Dock = DockStyle.Top
                    mHeader.SendToBack() ' docked before the body's Fill control, so it does not cover the body's top
                End If
                Return
            End If
            mHeader.Dock = DockStyle.None
            mHeader.AutoSize = False
            mHeader.WrapContents = False
            mHeader.Bounds = New Rectangle(ClientSize.Width - w - 6, 0, w, h)
            mHeader.BringToFront()
        End Sub
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If mHeader IsNot Nothing Then PlaceHeader()
        End Sub
        Private Sub OnHeaderButtonClick(ByVal b As DevExpress.XtraEditors.ButtonPanel.IBaseButton, ByVal c As ButtonBase)
            Dim e As New DevExpress.XtraBars.Docking2010.BaseButtonEventArgs(b)
            If TypeOf c Is CheckBox Then
                b.Properties.Checked = CType(c, CheckBox).Checked
                If b.Properties.Checked Then RaiseEvent CustomButtonChecked(Me, e) Else RaiseEvent CustomButtonUnchecked(Me, e)
            End If
            RaiseEvent CustomButtonClick(Me, e)
        End Sub
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements System.ComponentModel.ISupportInitialize
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Text editor over a TextBox: EditValue is its text; Properties apply to it.</summary>
    Public Class TextEdit
        Inherits TextBox
        Private ReadOnly mProperties As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Public Event EditValueChanged As EventHandler
        Private Shared ReadOnly Tips As New ToolTip With {.ShowAlways = True}
        ''' <summary>Shown when the mouse rests on the box.</summary>
        Public Property ToolTip As String
            Get
                Return Tips.GetToolTip(Me)
            End Get
            Set(value As String)
                Tips.SetToolTip(Me, value)
            End Set
        End Property
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property StyleController As Object
        Public Property MenuManager As Object

        Public Sub New()
            mProperties = CreateProperties()
            mProperties.OwnerEdit = Me
        End Sub

        Protected Overridable Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Return New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        End Function

        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Get
                Return mProperties
            End Get
        End Property

        Public Property EditValue As Object
            Get
                ' In this stub EditValue always reads back as the text string, which is empty
                ' after Nothing or DBNull; DevExpress's TextEdit returns the object last assigned,
                ' so an Integer set there comes back as an Integer, and Nothing as Nothing.
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing OrElse value Is DBNull.Value, "", value.ToString)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Text editor with buttons at its right edge; a click raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit
        Public Event ButtonClick As DevExpress.XtraEditors.Controls.ButtonPressedEventHandler
        Public Event ButtonPressed As DevExpress.XtraEditors.Controls.ButtonPressedEventHandler

        Public Sub New()
            AddHandler Properties.Buttons.CollectionChanged, AddressOf ShowButtons
        End Sub

        Protected Overrides Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Return New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
            End Get
        End Property

        Private Sub ShowButtons(sender As Object, e As EventArgs)
            For Each b In Controls.OfType(Of Button)().ToList()
                Controls.Remove(b)
            Next
            For i As Integer = 0 To Properties.Buttons.Count - 1
                Dim eb = Properties.Buttons(i)
                Dim b As New EditorButtonBox With {.Dock = DockStyle.Right, .Visible = eb.Visible, .Enabled = eb.Enabled,
                    .Width = Math.Max(If(eb.Width > 0, eb.Width, 22), TextRenderer.MeasureText(eb.DisplayText, Font).Width + 6), .Tag = eb, .Cursor = Cursors.Default}
                AddHandler b.Click, Sub(s, a) PerformClick(DirectCast(DirectCast(s, Button).Tag, DevExpress.XtraEditors.Controls.EditorButton))
                Controls.Add(b)
            Next
        End Sub

        Public Sub PerformClick(ByVal button As DevExpress.XtraEditors.Controls.EditorButton)
            Dim e As New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(Me, e)
            RaiseEvent ButtonClick(Me, e)
            Properties.RaiseButtonClick(e)
        End Sub
    End Class

    ''' <summary>The button shown for an EditorButton (its Tag): draws the button's DisplayText itself, since a Button
    ''' as low as the box leaves its own text out; its face has the button colour, not the box's.</summary>
    Friend Class EditorButtonBox
        Inherits Button
        Public Sub New()
            BackColor = SystemColors.Control
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            SimpleButton.DrawCaption(Me, e.Graphics, DirectCast(Tag, DevExpress.XtraEditors.Controls.EditorButton).DisplayText)
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Multiline = True
            ScrollBars = ScrollBars.Vertical
        End Sub
        Protected Overrides Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Return New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
        End Function
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit)
            End Get
        End Property
        Public Property UseOptimizedRendering As Boolean
    End Class

    ''' <summary>Drop-down editor over a ComboBox: Properties.Items are its items, EditValue its text.</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox
        Public Event EditValueChanged As EventHandler
        Public ReadOnly Property Properties As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Public Property ToolTip As String = ""
        Public Property SuperTip As DevExpress.Utils.SuperToolTip

        Public Sub New()
            Properties.OwnerEdit = Me
            AddHandler Properties.Items.Changed, Sub()
                                                     Dim t = Text
                                                     Items.Clear()
                                                     Items.AddRange(Properties.Items.ToArray())
                                                     Text = t
                                                 End Sub
        End Sub

        Public Property EditValue As Object
            Get
                Return If(SelectedItem, CObj(Text))
            End Get
            Set(value As Object)
                Dim s = If(value Is Nothing OrElse value Is DBNull.Value, "", value.ToString)
                Dim i = Items.IndexOf(value)
                If i >= 0 Then SelectedIndex = i Else Text = s
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Drop-down of ImageComboBoxItems: shows Description, EditValue is the item's Value.</summary>
    Public Class ImageComboBoxEdit
        Inherits ComboBox
        Public Event EditValueChanged As EventHandler
        ' The Delete key presses the editor's Delete button (Properties.Buttons), raising ButtonClick.
        Public Event ButtonClick As DevExpress.XtraEditors.Controls.ButtonPressedEventHandler

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim b = Properties.Buttons.Cast(Of DevExpress.XtraEditors.Controls.EditorButton).FirstOrDefault(Function(x) x.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)
            If e.KeyCode = Keys.Delete AndAlso b IsNot Nothing Then RaiseEvent ButtonClick(Me, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(b))
        End Sub
        Public ReadOnly Property Properties As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
        Public Property StyleController As Object
        ''' <summary>
        ''' In this stub ReadOnly also disables the combo box, which turns it grey and keeps it from
        ''' taking focus; a read-only DevExpress editor keeps its normal look and can still be
        ''' focused.
        ''' </summary>
        Public Property [ReadOnly] As Boolean
            Get
                Return Properties.ReadOnly
            End Get
            Set(value As Boolean)
                Properties.ReadOnly = value
                Enabled = Not value
            End Set
        End Property

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            Properties.OwnerEdit = Me
            AddHandler Properties.Items.Changed, Sub()
                                                     Dim v = EditValue
                                                     Items.Clear()
                                                     Items.AddRange(Properties.Items.ToArray())
                                                     EditValue = v
                                                 End Sub
        End Sub

        Public Property EditValue As Object
            Get
                Dim it = TryCast(SelectedItem, DevExpress.XtraEditors.Controls.ImageComboBoxItem)
                Return If(it Is Nothing, Nothing, it.Value)
            End Get
            Set(value As Object)
                SelectedIndex = -1
                For i As Integer = 0 To Items.Count - 1
                    If Object.Equals(DirectCast(Items(i), DevExpress.XtraEditors.Controls.ImageComboBoxItem).Value, value) OrElse
                       (value IsNot Nothing AndAlso value IsNot DBNull.Value AndAlso CStr(DirectCast(Items(i), DevExpress.XtraEditors.Controls.ImageComboBoxItem).Value) = CStr(value)) Then
                        SelectedIndex = i
                        Exit For
                    End If
                Next
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Look-up over a ComboBox bound to Properties.DataSource; EditValue is the ValueMember value.</summary>
    Public Class LookUpEdit
        Inherits ComboBox
        Public Event EditValueChanged As EventHandler
        Public ReadOnly Property Properties As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Public Property ToolTip As String = ""
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
        Private mPending As Object

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            Properties.OwnerEdit = Me
        End Sub

        Public Property EditValue As Object
            Get
                If DataSource Is Nothing Then Return mPending
                Return SelectedValue
            End Get
            Set(value As Object)
                mPending = value
                If DataSource Is Nothing Then Return
                If value Is Nothing OrElse value Is DBNull.Value Then SelectedIndex = -1 Else SelectedValue = value
            End Set
        End Property

        Protected Overrides Sub OnDataSourceChanged(e As EventArgs)
            MyBase.OnDataSourceChanged(e)
            If DataSource IsNot Nothing AndAlso mPending IsNot Nothing Then EditValue = mPending
        End Sub

        Protected Overrides Sub OnSelectedValueChanged(e As EventArgs)
            MyBase.OnSelectedValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Date editor over a DateTimePicker; EditValue Nothing or DBNull shows an empty box.</summary>
    Public Class DateEdit
        Inherits DateTimePicker
        Public Event EditValueChanged As EventHandler
        Public Property MenuManager As Object
        Public Property ToolTip As String = ""
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
        ' Raised by PerformClick for one of Properties.Buttons (the picker draws only its own drop-down button).
        Public Event ButtonPressed As DevExpress.XtraEditors.Controls.ButtonPressedEventHandler
        Public Event ButtonClick As DevExpress.XtraEditors.Controls.ButtonPressedEventHandler
        Public Sub PerformClick(ByVal button As DevExpress.XtraEditors.Controls.EditorButton)
            Dim e As New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(Me, e)
            RaiseEvent ButtonClick(Me, e)
        End Sub
        Public ReadOnly Property Properties As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Private mEmpty As Boolean = True

        Public Sub New()
            Properties.OwnerEdit = Me
            Format = DateTimePickerFormat.Custom
            CustomFormat = " "
            CalendarFont = New Font(CalendarFont.FontFamily, 8.0F) ' the drop-down's days show under Mono (see DateNavigator)
        End Sub

        Public Property EditValue As Object
            Get
                If mEmpty Then Return Nothing
                Return Value
            End Get
            Set(v As Object)
                mEmpty = v Is Nothing OrElse v Is DBNull.Value OrElse (TypeOf v Is Date AndAlso CDate(v) = Date.MinValue)
                If Not mEmpty Then Value = CDate(v)
                CustomFormat = If(mEmpty, " ", Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern)
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property DateTime As Date
            Get
                Return If(mEmpty, Date.MinValue, Value)
            End Get
            Set(v As Date)
                EditValue = v
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            If mEmpty Then
                mEmpty = False
                CustomFormat = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
            End If
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Check box whose EditValue is Properties.ValueChecked / ValueUnchecked.</summary>
    Public Class CheckEdit
        Inherits CheckBox
        Public Event EditValueChanged As EventHandler
        Public ReadOnly Property Properties As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Public Property ToolTip As String = ""
        Public Property MenuManager As Object
        Public Property SuperTip As DevExpress.Utils.SuperToolTip

        Public Sub New()
            Properties.OwnerEdit = Me
        End Sub

        Public Property EditValue As Object
            Get
                Select Case CheckState
                    Case CheckState.Checked : Return Properties.ValueChecked
                    Case CheckState.Unchecked : Return Properties.ValueUnchecked
                    Case Else : Return Properties.ValueGrayed
                End Select
            End Get
            Set(value As Object)
                If Object.Equals(value, Properties.ValueChecked) OrElse (value IsNot Nothing AndAlso value IsNot DBNull.Value AndAlso CStr(value) = CStr(Properties.ValueChecked)) Then
                    CheckState = CheckState.Checked
                ElseIf Properties.AllowGrayed AndAlso (value Is Nothing OrElse value Is DBNull.Value OrElse Object.Equals(value, Properties.ValueGrayed)) Then
                    CheckState = CheckState.Indeterminate
                Else
                    CheckState = CheckState.Unchecked
                End If
            End Set
        End Property

        Protected Overrides Sub OnCheckStateChanged(e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ' Check edits of one RadioGroupIndex (>= 0) under one parent act as radio buttons.
        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            If Checked AndAlso Properties.RadioGroupIndex >= 0 AndAlso Parent IsNot Nothing Then
                For Each c In Parent.Controls.OfType(Of CheckEdit)()
                    If c IsNot Me AndAlso c.Properties.RadioGroupIndex = Properties.RadioGroupIndex Then c.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            If Properties.ReadOnly Then Return
            If Checked AndAlso Properties.RadioGroupIndex >= 0 Then Return
            MyBase.OnClick(e)
        End Sub
    End Class

    ''' <summary>Picture box whose EditValue is its image.</summary>
    Public Class PictureEdit
        Inherits PictureBox
        Public Event EditValueChanged As EventHandler
        Public ReadOnly Property Properties As New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
        Public Property ToolTip As String = ""

        Public Sub New()
            Properties.OwnerEdit = Me
            SizeMode = PictureBoxSizeMode.Zoom
        End Sub

        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(value As Object)
                Image = TryCast(value, Image)
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    ' A label whose text is a link: raises HyperlinkClick when clicked.
    Public Class HyperlinkLabelControl
        Inherits LabelControl
        Public Event HyperlinkClick(sender As Object, e As DevExpress.Utils.HyperlinkClickEventArgs)
        Public Property LinkVisited As Boolean
        Public Sub New()
            ForeColor = Color.Blue
            Cursor = Cursors.Hand
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent HyperlinkClick(Me, New DevExpress.Utils.HyperlinkClickEventArgs With {.Text = Text})
        End Sub
    End Class

    ' A ButtonEdit whose Combo button opens a drop-down under the box (the popup editors below).
    Public Class PopupBaseEdit
        Inherits ButtonEdit
        Protected mDrop As ToolStripDropDown

        Public Sub New()
            MyBase.[ReadOnly] = True
            BackColor = SystemColors.Window
            AddHandler ButtonClick, Sub(s, e) If e.Button.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Combo Then ShowPopup()
        End Sub
        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return mDrop IsNot Nothing AndAlso mDrop.Visible
            End Get
        End Property
        Public Overridable Sub ShowPopup()
        End Sub
        ''' <summary>Shows content in a new drop-down under the box, disposed with its host and content once it has closed (Mono's finalizers would dispose them after the display is gone); kept content (the program's) goes back, hidden, to where it was.</summary>
        Protected Sub ShowDropDown(ByVal content As Control, Optional ByVal keep As Boolean = False)
            Dim home = content.Parent, drop As New PopupDropDown With {.Padding = Padding.Empty}, host As New ToolStripControlHost(content) With {.Margin = Padding.Empty, .AutoSize = False, .Size = content.Size}
            drop.Items.Add(host)
            content.Location = Point.Empty ' Mono's host leaves the control where its form had it (a popup container placed at 4, 45 lost its bottom row)
            AddHandler drop.Closed, Sub() BeginInvoke(New MethodInvoker(Sub()
                                                                             If keep Then drop.Items.Remove(host) : GC.SuppressFinalize(host) : content.Visible = False : home?.Controls.Add(content)
                                                                             drop.Dispose()
                                                                         End Sub))
            mDrop = drop
            mDrop.Show(Me, New Point(0, Height))
        End Sub
        ' Mono keeps a drop-down closed by code as the keyboard capture (it takes the keys, and once disposed fails the next click); an item click lets go of it.
        Private Class PopupDropDown
            Inherits ToolStripDropDown
            Protected Overrides Sub OnClosed(ByVal e As ToolStripDropDownClosedEventArgs)
                OnItemClicked(New ToolStripItemClickedEventArgs(Nothing))
                MyBase.OnClosed(e)
            End Sub
        End Class
        Public Sub ClosePopup()
            If IsPopupOpen Then mDrop.Close()
        End Sub
    End Class

    ' A popup editor whose drop-down shows the Properties.PopupControl; closing it asks QueryResultValue for the new EditValue.
    Public Class PopupContainerEdit
        Inherits PopupBaseEdit
        Public Event QueryResultValue As DevExpress.XtraEditors.Controls.QueryResultValueEventHandler

        Protected Overrides Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Return New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
        End Function
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
            Get
                Return DirectCast(MyBase.Properties, DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit)
            End Get
        End Property
        Public Overrides Sub ShowPopup()
            If Properties.PopupControl Is Nothing OrElse IsPopupOpen Then Return
            Properties.PopupControl.Visible = True
            ShowDropDown(Properties.PopupControl, True)
            AddHandler mDrop.Closed, Sub(s, e)
                                         Dim q As New DevExpress.XtraEditors.Controls.QueryResultValueEventArgs With {.Value = EditValue}
                                         RaiseEvent QueryResultValue(Me, q)
                                         EditValue = q.Value
                                     End Sub
        End Sub
    End Class

    Public Class PopupContainerControl
        Inherits PanelControl
    End Class

    ' Look-up whose drop-down is a grid (Properties.View) over Properties.DataSource; EditValue is the ValueMember value, the box shows the DisplayMember text.
    Public Class GridLookUpEdit
        Inherits PopupBaseEdit
        Private mValue As Object
        Public Property ToolTipIconType As DevExpress.Utils.ToolTipIconType
        Public Property CascadingOwner As Control

        Protected Overrides Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Return New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        End Function
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
            Get
                Return DirectCast(MyBase.Properties, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
            End Get
        End Property
        Public Shadows Property EditValue As Object
            Get
                Return mValue
            End Get
            Set(value As Object)
                ' Here EditValueChanged comes only from the base editor's text change, so a new
                ' value with the same display text raises no event; DevExpress raises
                ' EditValueChanged whenever the value itself changes.
                mValue = value
                Text = If(FindRow(value)?.Item(Properties.DisplayMember)?.ToString, "")
            End Set
        End Property
        Private Function Rows() As IEnumerable(Of DataRowView)
            Dim list = TryCast(ListBindingHelper.GetList(Properties.DataSource), IList)
            If list Is Nothing Then Return Enumerable.Empty(Of DataRowView)()
            Return list.OfType(Of DataRowView)()
        End Function
        Private Function FindRow(ByVal value As Object) As DataRowView
            If value Is Nothing OrElse value Is DBNull.Value OrElse Properties.ValueMember = "" Then Return Nothing
            Return Rows().FirstOrDefault(Function(r) r.Row.Table.Columns.Contains(Properties.ValueMember) AndAlso String.Equals(Convert.ToString(r(Properties.ValueMember)), Convert.ToString(value)))
        End Function
        Public Overrides Sub ShowPopup()
            If Properties.DataSource Is Nothing OrElse Properties.ReadOnly OrElse IsPopupOpen Then Return
            Dim grid As New DevExpress.XtraGrid.GridControl With {.Size = New Size(Math.Max(Math.Max(Width, Properties.PopupFormWidth), Properties.PopupFormMinSize.Width), Math.Max(250, Properties.PopupFormMinSize.Height))}
            grid.BindingContext = New BindingContext() ' the drop-down is no child of the form, whose context the grid would bind in
            grid.MainView = Properties.View
            If Properties.View.OptionsView.ColumnAutoWidth Then grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            grid.DataSource = Properties.DataSource
            AddHandler grid.CellDoubleClick, Sub(s, e)
                                                 Dim r = TryCast(grid.CurrentRow?.DataBoundItem, DataRowView)
                                                 If r Is Nothing Then Return
                                                 EditValue = r(Properties.ValueMember)
                                                 mDrop.Close()
                                             End Sub
            ShowDropDown(grid)
        End Sub
    End Class

    ' Progress bar; EditValue is the position from Properties.Minimum to Properties.Maximum.
    Public Class ProgressBarControl
        Inherits ProgressBar
        Public ReadOnly Property Properties As New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        Protected Overrides Sub OnCreateControl()
            If Not Properties.Appearance.BackColor.IsEmpty Then BackColor = Properties.Appearance.BackColor
            MyBase.OnCreateControl()
        End Sub
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                Minimum = Properties.Minimum
                Maximum = Properties.Maximum
                Dim n As Integer = If(v Is Nothing OrElse v Is DBNull.Value, Minimum, CInt(v))
                Value = Math.Max(Minimum, Math.Min(Maximum, n))
            End Set
        End Property
    End Class

    ''' <summary>A panel that scrolls its children.</summary>
    Public Class XtraScrollableControl
        Inherits Panel
        Public Sub New()
            AutoScroll = True
        End Sub
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    Public Enum SplitFixedPanel
        None = 0
        Panel1 = 1
        Panel2 = 2
    End Enum

    Public Enum SplitCollapsePanel
        None = 0
        Panel1 = 1
        Panel2 = 2
    End Enum

    ''' <summary>One side of a SplitContainerControl (fills the WinForms splitter panel).</summary>
    Public Class SplitGroupPanel
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize
        ' Mono scales only the location of a child user control that scales itself; WinForms scales its size
        ' as well. An XtraUserControl does so itself, a plain UserControl here is sized with the panel.
        Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            For Each c In Controls.OfType(Of UserControl)().Where(Function(u) TypeOf u IsNot XtraUserControl).ToList()
                c.Size = New Size(CInt(Math.Round(c.Width * factor.Width)), CInt(Math.Round(c.Height * factor.Height)))
            Next
        End Sub
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A WinForms SplitContainer: Horizontal puts the panels side by side; Collapsed hides CollapsePanel.</summary>
    Public Class SplitContainerControl
        Inherits SplitContainer
        Implements System.ComponentModel.ISupportInitialize
        Private mCollapsePanel As SplitCollapsePanel
        Private mCollapsed As Boolean
        Public Shadows ReadOnly Property Panel1 As New SplitGroupPanel With {.Dock = DockStyle.Fill}
        Public Shadows ReadOnly Property Panel2 As New SplitGroupPanel With {.Dock = DockStyle.Fill}

        Public Sub New()
            MyBase.Panel1.Controls.Add(Panel1)
            MyBase.Panel2.Controls.Add(Panel2)
        End Sub

        Public Property Horizontal As Boolean
            Get
                Return Orientation = Orientation.Vertical
            End Get
            Set(value As Boolean)
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
            End Set
        End Property

        ''' <summary>The size of the fixed panel: Panel2's when FixedPanel is Panel2, else Panel1's.</summary>
        Public Property SplitterPosition As Integer
            Get
                If FixedPanel = SplitFixedPanel.Panel2 Then Return If(Horizontal, Width, Height) - SplitterDistance - SplitterWidth
                Return SplitterDistance
            End Get
            Set(value As Integer)
                Try
                    If FixedPanel = SplitFixedPanel.Panel2 Then value = If(Horizontal, Width, Height) - value - SplitterWidth
                    SplitterDistance = value
                Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is InvalidOperationException
                    ' the control is not laid out yet: the WinForms default position stays
                End Try
            End Set
        End Property

        Public Shadows Property FixedPanel As SplitFixedPanel
            Get
                Return CType(CInt(MyBase.FixedPanel), SplitFixedPanel)
            End Get
            Set(value As SplitFixedPanel)
                MyBase.FixedPanel = CType(CInt(value), FixedPanel)
            End Set
        End Property

        Public Property CollapsePanel As SplitCollapsePanel
            Get
                Return mCollapsePanel
            End Get
            Set(value As SplitCollapsePanel)
                mCollapsePanel = value
                Collapsed = mCollapsed
            End Set
        End Property

        Public Property Collapsed As Boolean
            Get
                Return mCollapsed
            End Get
            Set(value As Boolean)
                mCollapsed = value
                Panel1Collapsed = value AndAlso mCollapsePanel = SplitCollapsePanel.Panel1
                Panel2Collapsed = value AndAlso mCollapsePanel = SplitCollapsePanel.Panel2
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Number editor over a NumericUpDown: EditValue and Value are its Decimal value.</summary>
    Public Class SpinEdit
        Inherits NumericUpDown
        Public Event EditValueChanged As EventHandler
        Public ReadOnly Property Properties As New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Public Property StyleController As Object
        Public Property ToolTip As String = ""
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property MenuManager As Object

        ''' <summary>Raised by a click on one of Properties.Buttons other than the spin (Combo) button, shown at the right.</summary>
        Public Event ButtonClick As DevExpress.XtraEditors.Controls.ButtonPressedEventHandler
        Private mNull As Boolean

        Public Sub New()
            Minimum = Decimal.MinValue
            Maximum = Decimal.MaxValue
            DecimalPlaces = 0
            Properties.OwnerEdit = Me
            AddHandler Properties.Buttons.CollectionChanged, AddressOf ShowButtons
        End Sub

        Private Sub ShowButtons(sender As Object, e As EventArgs)
            For Each b In Controls.OfType(Of Button)().ToList()
                Controls.Remove(b)
            Next
            For Each eb In Properties.Buttons.Where(Function(x) x.Kind <> DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)
                Dim b As New EditorButtonBox With {.Dock = DockStyle.Right, .Visible = eb.Visible, .Width = Math.Max(20, TextRenderer.MeasureText(eb.DisplayText, Font).Width + 6), .Tag = eb, .Cursor = Cursors.Default}
                AddHandler b.Click, Sub(s, a) RaiseEvent ButtonClick(Me, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(DirectCast(DirectCast(s, Button).Tag, DevExpress.XtraEditors.Controls.EditorButton)))
                Controls.Add(b)
            Next
        End Sub

        ' Mono scales only the location of a NumericUpDown (a ContainerControl) in a scaling form; WinForms its size as well.
        Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
            If specified = BoundsSpecified.Location Then specified = BoundsSpecified.All
            MyBase.ScaleControl(factor, specified)
        End Sub

        ' Mono's font is wider than the designer's: a label placed just before the box runs into it and would hide its number.
        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then BringToFront()
        End Sub

        ''' <summary>Nothing when cleared (Properties.AllowNullInput True); else the Decimal value.</summary>
        Public Property EditValue As Object
            Get
                Return If(mNull, Nothing, CObj(Value))
            End Get
            Set(v As Object)
                If (v Is Nothing OrElse v Is DBNull.Value) AndAlso Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.True Then
                    If mNull Then Return
                    mNull = True
                    UpdateEditText()
                    RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                    Return
                End If
                Dim n = If(v Is Nothing OrElse v Is DBNull.Value, 0D, Math.Max(Minimum, Math.Min(Maximum, CDec(v))))
                If mNull AndAlso n = Value Then
                    mNull = False
                    UpdateEditText()
                    RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                End If
                Value = n
            End Set
        End Property

        Protected Overrides Sub UpdateEditText()
            If mNull Then Text = "" Else MyBase.UpdateEditText()
        End Sub

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            mNull = False
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>
    ''' One radio button per Properties.Items entry; EditValue is the chosen item's Value. Choosing
    ''' an item raises SelectedIndexChanged, then EditValueChanged.
    ''' </summary>
    Public Class RadioGroup
        Inherits FlowLayoutPanel
        Private mIndex As Integer = -1
        Private mValue As Object
        Public Event EditValueChanged As EventHandler
        Public Event SelectedIndexChanged As EventHandler
        Public ReadOnly Property Properties As New DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
        Public Property MenuManager As Object
        Public Property StyleController As Object

        Public Sub New()
            Properties.OwnerEdit = Me
            AddHandler Properties.Items.Changed, Sub() BuildButtons()
        End Sub

        Private Sub BuildButtons()
            Controls.Clear()
            For i As Integer = 0 To Properties.Items.Count - 1
                Dim n = i
                Dim b As New RadioButton With {.AutoSize = True, .Text = Properties.Items(i).Description, .Tag = Properties.Items(i)}
                AddHandler b.CheckedChanged, Sub() If b.Checked AndAlso mIndex <> n Then SelectedIndex = n
                Controls.Add(b)
            Next
            ' The items' arrival (the designer) picks the button of EditValue without raising events.
            mIndex = IndexOf(mValue)
            For i As Integer = 0 To Controls.Count - 1
                CType(Controls(i), RadioButton).Checked = (i = mIndex)
            Next
        End Sub

        Private Function IndexOf(ByVal value As Object) As Integer
            For i As Integer = 0 To Properties.Items.Count - 1
                Dim v = Properties.Items(i).Value
                If Object.Equals(v, value) OrElse (value IsNot Nothing AndAlso v IsNot Nothing AndAlso v.ToString() = value.ToString()) Then Return i
            Next
            Return -1
        End Function

        Public Property SelectedIndex As Integer
            Get
                Return mIndex
            End Get
            Set(value As Integer)
                If value = mIndex Then Return
                mIndex = value
                If value >= 0 AndAlso value < Properties.Items.Count Then mValue = Properties.Items(value).Value
                For i As Integer = 0 To Controls.Count - 1
                    CType(Controls(i), RadioButton).Checked = (i = value)
                Next
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return mValue
            End Get
            Set(value As Object)
                Dim i = IndexOf(value)
                If i < 0 Then
                    ' A value set before the items arrive (the designer) is a change too.
                    Dim changed = mIndex = -1 AndAlso Not Object.Equals(mValue, value)
                    mValue = value
                    SelectedIndex = -1
                    If changed Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                Else
                    SelectedIndex = i
                End If
            End Set
        End Property

        ''' <summary>Texts follow the items' Description, which the code may change after the buttons exist.</summary>
        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            For Each b As RadioButton In Controls
                b.Text = CType(b.Tag, DevExpress.XtraEditors.Controls.RadioGroupItem).Description
            Next
            MyBase.OnLayout(levent)
        End Sub
    End Class

    ''' <summary>
    ''' A check list. ItemCheck is raised once the check has changed, so CheckedItems already holds
    ''' the new state.
    ''' </summary>
    Public Class BaseCheckedListBoxControl
        Inherits CheckedListBox
        Implements System.ComponentModel.ISupportInitialize
        Private mPending As Integer = -1
        Private mPendingState As CheckState
        Public Shadows Event ItemCheck As DevExpress.XtraEditors.Controls.ItemCheckEventHandler

        ''' <summary>The checked items, in list order.</summary>
        Public Class CheckedItemCollection
            Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of Object)
            Friend Sub New(ByVal items As IList(Of Object))
                MyBase.New(items)
            End Sub
        End Class

        Public Shadows ReadOnly Property CheckedItems As CheckedItemCollection
            Get
                Dim l As New List(Of Object)
                For i As Integer = 0 To Items.Count - 1
                    If If(i = mPending, mPendingState, GetItemCheckState(i)) = CheckState.Checked Then l.Add(Items(i))
                Next
                Return New CheckedItemCollection(l)
            End Get
        End Property

        Public Property SortOrder As SortOrder
            Get
                Return If(Sorted, SortOrder.Ascending, SortOrder.None)
            End Get
            Set(value As SortOrder)
                Sorted = value <> SortOrder.None
            End Set
        End Property

        Protected Overrides Sub OnItemCheck(ByVal ice As System.Windows.Forms.ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            mPending = ice.Index
            mPendingState = ice.NewValue
            Try
                RaiseEvent ItemCheck(Me, New DevExpress.XtraEditors.Controls.ItemCheckEventArgs(ice.Index, ice.NewValue))
            Finally
                mPending = -1
            End Try
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CheckedListBoxControl
        Inherits BaseCheckedListBoxControl
    End Class


End Namespace
