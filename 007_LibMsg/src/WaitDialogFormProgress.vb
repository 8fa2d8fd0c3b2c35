' Shows a borderless, topmost wait dialog with a bold title line, a regular caption line and a
' progress bar docked at the bottom. Every constructor funnels into the four-argument one, which
' lays out the form, hooks the custom paint handler and shows the form at once. The paint handler
' draws the border and both text lines from the stored title and caption, so changing Caption
' repaints through Refresh. The fonts are created on first paint and released when the form
' closes.
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors

Public Class WaitDialogFormProgress

	Private m_caption As String = ""

	Private title As String = ""

	Public Sub New()
		MyClass.New("")
	End Sub
	Public Sub New(caption As String)
		MyClass.New(caption, "")
	End Sub
	Public Sub New(caption As String, title As String)
		MyClass.New(caption, title, New Size(260, 70), Nothing)
	End Sub
	Public Sub New(caption As String, size As Size)
		MyClass.New(caption, "", size, Nothing)
	End Sub
	Public Sub New(caption As String, title As String, size As Size)
		MyClass.New(caption, title, size, Nothing)
	End Sub
	''' <summary>
	''' Constructing the form makes it visible; callers need no separate Show call.
	''' </summary>
	Public Sub New(caption As String, title As String, size As Size, parent As Form)
		AutoScaleMode = AutoScaleMode.Dpi
		m_caption = caption
		' An empty title falls back to the default loading message.
		Me.title = If(title = "", "Loading Data. Please Wait.", title)
		pic = New PictureBox()
		ProgressBarControl1 = New ProgressBarControl()
		FormBorderStyle = FormBorderStyle.None
		ControlBox = False
		ClientSize = size
		If parent Is Nothing Then
			StartPosition = FormStartPosition.CenterScreen
		Else
			StartPosition = FormStartPosition.Manual
			' Centers the dialog over the parent. Example: a parent at Left 100 with Width 800 and
			' a dialog Width of 260 give Left = 100 + 270 = 370.
			Left = CInt((parent.Left + (parent.Width - Width) / 2))
			Top = CInt((parent.Top + (parent.Height - Height) / 2))
		End If
		ShowInTaskbar = False
		TopMost = True
		AddHandler Paint, AddressOf WaitDialogPaint
		pic.Size = New Size(16, 16)
		' For a client height of 70, Y is 35 - 16 = 19.
		pic.Location = New Point(8, CInt(ClientSize.Height / 2 - 16))
		Controls.Add(pic)
		ProgressBarControl1.Dock = DockStyle.Bottom
		ProgressBarControl1.Properties.ShowTitle = True
		Controls.Add(ProgressBarControl1)
		Show()
		' Refresh paints right away, so the text shows before the caller's work begins.
		Refresh()
	End Sub
	''' <summary>
	''' Always reports False, and assigned values are ignored.
	''' </summary>
	Public Overrides Property AllowFormSkin() As Boolean
		Get
			Return False
		End Get
		Set(value As Boolean)

		End Set
	End Property
	Public Function GetCaption() As String

		Return Caption
	End Function


	Public Sub SetCaption(newCaption As String)
		Caption = newCaption
	End Sub


	Public Property Caption() As String
		Get
			Return m_caption
		End Get
		Set(value As String)
			m_caption = value
			Refresh()
		End Set
	End Property
	Private _progress As Double
	Public Property Progress() As Double
		Get

			Return _progress
		End Get
		Set(value As Double)
			' Math.Round rounds halves to even by default, so 42.5 becomes 42 and 43.5 becomes 44.
			_progress = Math.Round(value, 0)
			' The bar is updated and repainted only when the rounded value differs from its
			' current value.
			If Me.ProgressBarControl1.EditValue <> _progress Then
				Me.ProgressBarControl1.EditValue = _progress
				ProgressBarControl1.Refresh()
			End If
		End Set
	End Property

	Private m_boldFont As Font = Nothing
	Private m_font As Font = Nothing
	Private ReadOnly Property RegularFont() As Font
		Get
			If m_font Is Nothing Then
				m_font = New Font(AppearanceObject.DefaultFont.FontFamily, 9, FontStyle.Regular)
			End If
			Return m_font
		End Get
	End Property
	Private ReadOnly Property BoldFont() As Font
		Get
			If m_boldFont Is Nothing Then
				m_boldFont = New Font(AppearanceObject.DefaultFont.FontFamily, 9, FontStyle.Bold)
			End If
			Return m_boldFont
		End Get
	End Property

	Private Sub WaitDialogPaint(sender As Object, e As PaintEventArgs)
		Dim r As Rectangle = ClientRectangle
		Dim cache = New GraphicsCache(e)
		Using sf = New StringFormat()
			Dim textBrush As Brush = cache.GetSolidBrush(LookAndFeelHelper.GetSystemColor(LookAndFeel, SystemColors.WindowText))
			' Sets LineAlignment to Center and reuses the result for Alignment, so the text is
			' centered both ways.
			sf.Alignment = InlineAssignHelper(sf.LineAlignment, StringAlignment.Center)
			sf.Trimming = StringTrimming.EllipsisCharacter
			If LookAndFeel.ActiveLookAndFeel.ActiveStyle = ActiveLookAndFeelStyle.Skin Then
				ObjectPainter.DrawObject(cache, _
				   New SkinTextBorderPainter(LookAndFeel), New BorderObjectInfoArgs(Nothing, r, Nothing))
			Else
				ControlPaint.DrawBorder3D(e.Graphics, r, Border3DStyle.RaisedInner)
			End If
			' Leaves a 30-pixel strip on the left for the picture.
			r.X += 30
			r.Width -= 30
			' Title and caption each take a third of the client height, starting half a band
			' down. Example: for a 70-high client area, bands are 23 high, at Y 12 and Y 35.
			r.Height = CInt(r.Height / 3)
			r.Y = CInt(r.Y + r.Height / 2)
			e.Graphics.DrawString(title, BoldFont, textBrush, r, sf)
			r.Y += r.Height
			e.Graphics.DrawString(m_caption, RegularFont, textBrush, r, sf)
			cache.Dispose()
		End Using
	End Sub

	#Region "Dispose"

	Protected Overrides Sub OnClosing(e As System.ComponentModel.CancelEventArgs)
		pic.Image = Nothing
		' Each font is disposed and cleared, so a later paint would recreate it through its lazy
		' getter.
		If m_boldFont IsNot Nothing Then m_boldFont.Dispose()
		m_boldFont = Nothing
		If m_font IsNot Nothing Then m_font.Dispose()
		m_font = Nothing
		MyBase.OnClosing(e)
	End Sub
	#End Region

	''' <summary>
	''' Assigns value to target and returns it, so an assignment can act as an expression.
	''' </summary>
	Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, value As T) As T
		target = value
		Return value
	End Function

''' <summary>
''' Detaches the paint handler that the constructor attached.
''' </summary>
Private Sub WaitDialogFormProgress_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
	RemoveHandler Me.Paint, AddressOf WaitDialogPaint

End Sub
End Class
