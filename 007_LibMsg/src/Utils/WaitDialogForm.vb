' Shows a borderless, always-on-top wait window with an animated icon, a bold title, a caption
' line and an optional progress bar. The constructor chain fills in defaults and ends in one full
' constructor that builds the window and shows it at once, so creating the object is what displays
' it. Title and caption are not controls; a Paint handler draws them each time, and their setters
' call Refresh so new text appears right away. Progress is rounded to whole numbers and pushed to
' the bar only when it changes. Closing releases the icon image, its resource stream and the
' fonts, and FormClosed detaches the Paint handler.
Imports System.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Drawing
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Utils
Public Class WaitDialogForm
    Inherits XtraForm

    ''' <summary>
    ''' Created in code, not by a designer; the bar stays Nothing unless showprogress is True, which
    ''' is why Progress checks it first.
    ''' </summary>
    Friend WithEvents pic As PictureBox
    Friend WithEvents ProgressBarControl1 As DevExpress.XtraEditors.ProgressBarControl
    Private m_caption As String = ""
    Private m_title As String = ""
    Private _progress As Double
    Private m_boldFont As Font = Nothing
    Private m_font As Font = Nothing
    ''' <summary>
    ''' Kept open for the life of the icon image, because an image loaded from a stream needs that
    ''' stream to remain open while it is used.
    ''' </summary>
    Private m_imageStream As System.IO.Stream = Nothing


    ''' <summary>
    ''' All shorter constructors chain down to the five-argument one; an empty title there becomes
    ''' the default loading text.
    ''' </summary>
    Public Sub New()
        MyClass.New("")
    End Sub

    Public Sub New(ByVal caption As String)
        MyClass.New(caption, "")
    End Sub

    Public Sub New(ByVal caption As String, ByVal title As String)
        ' Without a progress bar the default client area is 260x50; the progress overloads use
        ' 260x70, giving the docked bar room below the text.
        MyClass.New(caption, title, New Size(260, 50), False, Nothing)
    End Sub

    Public Sub New(ByVal caption As String, ByVal size As Size)
        MyClass.New(caption, "", size, False, Nothing)
    End Sub

    Public Sub New(ByVal caption As String, ByVal title As String, ByVal size As Size)
        MyClass.New(caption, title, size, False, Nothing)
    End Sub

    Public Sub New(ByVal caption As String, ByVal showprogress As Boolean)
        MyClass.New(caption, "", showprogress)
    End Sub

    Public Sub New(ByVal caption As String, ByVal title As String, ByVal showprogress As Boolean)
        MyClass.New(caption, title, New Size(260, 70), showprogress, Nothing)
    End Sub

    Public Sub New(ByVal caption As String, ByVal size As Size, ByVal showprogress As Boolean)
        MyClass.New(caption, "", size, showprogress, Nothing)
    End Sub

    Public Sub New(ByVal caption As String, ByVal title As String, ByVal size As Size, ByVal showprogress As Boolean)
        MyClass.New(caption, title, size, showprogress, Nothing)
    End Sub

    Public Sub New(ByVal caption As String, ByVal title As String, ByVal size As Size, ByVal showprogress As Boolean, ByVal parent As Form)
        MyBase.AutoScaleMode = AutoScaleMode.Dpi
        m_caption = caption
        m_title = If(title = "", "Loading Data. Please Wait.", title)
        Me.pic = New PictureBox()
        MyBase.FormBorderStyle = FormBorderStyle.None

        MyBase.ControlBox = False
        MyBase.ClientSize = size

        ' With a parent, the window is centred on it by hand: a parent at Left 100 and 800 wide
        ' with this form 260 wide gives Left = 100 + (800 − 260) / 2 = 370.
        If parent Is Nothing Then
            MyBase.StartPosition = FormStartPosition.CenterScreen
        Else
            MyBase.StartPosition = FormStartPosition.Manual
            MyBase.Left = CInt(parent.Left + ((parent.Width - MyBase.Width) / 2))
            MyBase.Top = CInt(parent.Top + ((parent.Height - MyBase.Height) / 2))
        End If

        MyBase.ShowInTaskbar = False
        MyBase.TopMost = True

        ' The text is drawn by this handler on every paint; FormClosed removes it again.
        AddHandler Paint, AddressOf WaitDialogPaint
        
        pic.Size = New Size(16, 16)
        ' The 16x16 icon sits 8 px from the left with its top at half the height minus 16: 19 px
        ' for a 70 px client area, 9 px for 50 px.
        pic.Location = New Point(8, CInt(MyBase.ClientSize.Height / 2 - 16))

        m_imageStream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LibMsg.wait.gif")
        pic.Image = Image.FromStream(m_imageStream)

        MyBase.Controls.Add(pic)

        If showprogress Then

            ' Docked to the bottom, the bar takes the lower strip of the client area below the
            ' painted text.
            ProgressBarControl1 = New DevExpress.XtraEditors.ProgressBarControl
            Me.ProgressBarControl1.Dock = System.Windows.Forms.DockStyle.Bottom

            ProgressBarControl1.Properties.ShowTitle = True

            MyBase.Controls.Add(Me.ProgressBarControl1)

        End If

        ' Show makes the window modeless and visible during construction, and Refresh paints it
        ' immediately, so it is drawn before the caller starts its long work; the caller has to
        ' Close it.
        Show()
        Refresh()
    End Sub

    ''' <summary>
    ''' Always reports False and ignores assignments, so form skinning stays off for this window.
    ''' </summary>
    Public Overrides Property AllowFormSkin() As Boolean
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Function GetCaption() As String
        Return Caption
    End Function

    Public Sub SetCaption(ByVal newCaption As String)
        Caption = newCaption
    End Sub

    Public Property Caption() As String
        Get
            Return m_caption
        End Get
        Set(ByVal value As String)
            ' Refresh repaints at once, because the caption exists only as text drawn by the Paint
            ' handler.
            m_caption = value
            Refresh()
        End Set
    End Property

    Public Property Title() As String
        Get
            Return m_title
        End Get
        Set(ByVal value As String)
            m_title = value
            Refresh()
        End Set
    End Property


    Public Property Progress() As Double
        Get
            Return _progress
        End Get
        Set(ByVal value As Double)
            ' Math.Round with no rounding mode rounds halves to even: 42.6 becomes 43, 2.5 becomes
            ' 2.
            _progress = System.Math.Round(value, 0)


            ' The bar is updated and repainted only when the rounded value differs from what it
            ' shows, so repeated equal values cost nothing.
            If ProgressBarControl1 IsNot Nothing AndAlso ProgressBarControl1.EditValue <> _progress Then
                ProgressBarControl1.EditValue = _progress
                ProgressBarControl1.Refresh()
            End If
        End Set
    End Property


    ''' <summary>
    ''' Created on first paint and cached; OnClosing disposes and clears both fonts.
    ''' </summary>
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


    Private Sub WaitDialogPaint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim rect As Rectangle = ClientRectangle
        ' GraphicsCache supplies the cached brush; it is disposed explicitly at the end of the
        ' handler.
        Dim cache As New GraphicsCache(e)

        Using sf As New StringFormat()
            Dim foreBrush As Brush = cache.GetSolidBrush(LookAndFeelHelper.GetSystemColor(LookAndFeel, SystemColors.WindowText))
            ' Sets both LineAlignment and Alignment to Center, so each text line is centred inside
            ' its band both ways.
            sf.Alignment = (InlineAssignHelper(sf.LineAlignment, StringAlignment.Center))
            sf.Trimming = StringTrimming.EllipsisCharacter
            ' The WindowsXP style draws a skin text border; every other style gets a raised 3D
            ' border.
            If LookAndFeel.ActiveLookAndFeel.ActiveStyle = ActiveLookAndFeelStyle.WindowsXP Then
                ObjectPainter.DrawObject(cache, New SkinTextBorderPainter(LookAndFeel), New BorderObjectInfoArgs(Nothing, rect, Nothing))
            Else
                ControlPaint.DrawBorder3D(e.Graphics, rect, Border3DStyle.RaisedInner)
            End If
            ' Text starts 30 px in, clear of the 16 px icon at x 8. The title takes a band one
            ' third high, placed half a band down, and the caption takes the next band. For a
            ' 260x70 client area the band is 23, the title spans 12–35 and the caption 35–58.
            rect.X += 30
            rect.Width -= 30
            rect.Height = CInt(rect.Height / 3)
            rect.Y = CInt(rect.Y + (rect.Height / 2))
            e.Graphics.DrawString(m_title, BoldFont, foreBrush, CType(rect, RectangleF), sf)
            rect.Y += rect.Height
            e.Graphics.DrawString(m_caption, RegularFont, foreBrush, CType(rect, RectangleF), sf)
            cache.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Disposes and drops the image, its stream and the fonts. The font properties recreate the
    ''' fonts if a paint still happens afterwards.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        Dim img As Image = pic.Image
        pic.Image = Nothing
        If img IsNot Nothing Then img.Dispose()
        If m_imageStream IsNot Nothing Then
            m_imageStream.Dispose()
            m_imageStream = Nothing
        End If
        If m_boldFont IsNot Nothing Then m_boldFont.Dispose()
        m_boldFont = Nothing
        If m_font IsNot Nothing Then m_font.Dispose()
        m_font = Nothing


        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Assigns value to target and returns it, which lets one expression set two properties.
    ''' </summary>
    Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
        target = value
        Return value
    End Function

    ''' <summary>
    ''' Detaches the Paint handler added by the constructor once the window has closed.
    ''' </summary>
    Private Sub WaitDialogForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler Me.Paint, AddressOf WaitDialogPaint
    End Sub
End Class
End Namespace
