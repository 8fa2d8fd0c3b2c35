' Stand-in for DevExpress.XtraEditors.ButtonsPanelControl (not to be had here): the header buttons
' of a GroupControl (GroupBoxButton) and their image options.
Namespace DevExpress.XtraEditors.ButtonsPanelControl

    Public Class ButtonImageOptions
        Public Property Image As Image
        Public Property SvgImage As Object
        Public Property ImageUri As String
    End Class

    Public Class GroupBoxButton
        Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton, DevExpress.XtraEditors.ButtonPanel.IButtonProperties

        Public Sub New()
        End Sub

        ''' <summary>The designer's 13-argument form: caption, image-left, image options, style, tool tip,
        ''' width, enabled, super tip, visible, checked, use caption, tag, group index.</summary>
        Public Sub New(ByVal caption As String, ByVal imageToLeft As Boolean, ByVal imageOptions As ButtonImageOptions, ByVal style As DevExpress.XtraBars.Docking2010.ButtonStyle, ByVal toolTip As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal superTip As Object, ByVal visible As Boolean, ByVal checked As Boolean, ByVal useCaption As Boolean, ByVal tag As Object, ByVal groupIndex As Integer)
            ' The image-left flag, width, super tip, use-caption flag and group index are dropped
            ' by this stub, while the DevExpress button keeps them as properties that affect its
            ' layout and grouping.
            Me.Caption = caption
            Me.ImageOptions = imageOptions
            mStyle = style
            Me.ToolTip = toolTip
            Me.Enabled = enabled
            Me.Visible = visible
            Me.Checked = checked
            Me.Tag = tag
        End Sub

        Private mStyle As DevExpress.XtraBars.Docking2010.ButtonStyle
        Private mCaption As String
        Private mVisible As Boolean = True
        ''' <summary>Set by the owning collection: redraws the header when Caption or Visible change.</summary>
        Friend Changed As Action
        Public Property ImageOptions As ButtonImageOptions
        Public Property Caption As String Implements DevExpress.XtraEditors.ButtonPanel.IButtonProperties.Caption
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value
                Changed?.Invoke()
            End Set
        End Property
        Public Property Tag As Object Implements DevExpress.XtraEditors.ButtonPanel.IButtonProperties.Tag
        Public Property Checked As Boolean Implements DevExpress.XtraEditors.ButtonPanel.IButtonProperties.Checked
        Public Property Visible As Boolean Implements DevExpress.XtraEditors.ButtonPanel.IButtonProperties.Visible
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                Changed?.Invoke()
            End Set
        End Property
        Public Property Enabled As Boolean = True Implements DevExpress.XtraEditors.ButtonPanel.IButtonProperties.Enabled
        Public Property ToolTip As String Implements DevExpress.XtraEditors.ButtonPanel.IButtonProperties.ToolTip
        Public ReadOnly Property Style As DevExpress.XtraBars.Docking2010.ButtonStyle Implements DevExpress.XtraEditors.ButtonPanel.IButtonProperties.Style
            Get
                Return mStyle
            End Get
        End Property
        Public ReadOnly Property Properties As DevExpress.XtraEditors.ButtonPanel.IButtonProperties Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton.Properties
            Get
                Return Me
            End Get
        End Property
    End Class

End Namespace
