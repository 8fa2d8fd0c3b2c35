' Stand-in for DevExpress.XtraBars.Docking (not to be had here): a dock panel is a WinForms Panel
' docked to a side of its form; Visibility shows or hides it (AutoHide keeps it shown).
Namespace DevExpress.XtraBars.Docking

    Public Enum DockVisibility
        Visible = 0
        Hidden = 1
        AutoHide = 2
    End Enum

    Public Enum DockingStyle
        Float = 0
        Top = 1
        Bottom = 2
        Left = 3
        Right = 4
        Fill = 5
    End Enum

    Public Class DockManager
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container?.Add(Me)
        End Sub
        Public Property Form As ContainerControl
        Public Property MenuManager As Object
        ''' <summary>
        ''' Nothing in the stub adds to RootPanels or moves panels onto Form, whereas the DevExpress
        ''' manager registers and hosts its panels; here each panel is placed and docked by the
        ''' caller.
        ''' </summary>
        Public ReadOnly Property RootPanels As New List(Of DockPanel)
        Public ReadOnly Property TopZIndexControls As New List(Of String)
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DockPanelOptions
        Public Property ShowCloseButton As Boolean = True
    End Class

    Public Class DockPanelImageOptions
        Public Property Image As Image
    End Class

    Public Class DockPanel
        Inherits Panel
        Private mVisibility As DockVisibility = DockVisibility.Visible
        Public Property ID As Guid
        Public Property OriginalSize As Size
        Public ReadOnly Property Options As New DockPanelOptions
        Public ReadOnly Property ImageOptions As New DockPanelImageOptions
        Public Shadows Property Dock As DockingStyle
            Get
                Select Case MyBase.Dock
                    Case DockStyle.Top : Return DockingStyle.Top
                    Case DockStyle.Bottom : Return DockingStyle.Bottom
                    Case DockStyle.Left : Return DockingStyle.Left
                    Case DockStyle.Right : Return DockingStyle.Right
                    Case DockStyle.Fill : Return DockingStyle.Fill
                End Select
                Return DockingStyle.Float
            End Get
            Set(value As DockingStyle)
                Select Case value
                    Case DockingStyle.Top : MyBase.Dock = DockStyle.Top
                    Case DockingStyle.Bottom : MyBase.Dock = DockStyle.Bottom
                    Case DockingStyle.Left : MyBase.Dock = DockStyle.Left
                    Case DockingStyle.Right : MyBase.Dock = DockStyle.Right
                    Case DockingStyle.Fill : MyBase.Dock = DockStyle.Fill
                    ' Float becomes DockStyle.None, so the panel stays inside its parent at its
                    ' own location rather than in a separate floating window as in DevExpress.
                    Case Else : MyBase.Dock = DockStyle.None
                End Select
            End Set
        End Property
        Public Property Visibility As DockVisibility
            Get
                Return mVisibility
            End Get
            Set(value As DockVisibility)
                mVisibility = value
                Visible = value <> DockVisibility.Hidden
                If value = DockVisibility.AutoHide Then
                    If mAutoHide Is Nothing Then
                        mAutoHide = New Timer With {.Interval = 300}
                        AddHandler mAutoHide.Tick, AddressOf AutoHideTick
                    End If
                    If mFullWidth = 0 Then mFullWidth = Width
                    mAutoHide.Start()
                    Width = AutoHideWidth
                Else
                    mAutoHide?.Stop()
                    If mFullWidth > 0 Then Width = mFullWidth
                    mFullWidth = 0
                End If
            End Set
        End Property

        ' AutoHide: the panel keeps a narrow strip at its edge and opens while the mouse is over it.
        Private Const AutoHideWidth As Integer = 16
        Private mAutoHide As Timer
        Private mFullWidth As Integer

        Private Sub AutoHideTick(sender As Object, e As EventArgs)
            If Not IsHandleCreated OrElse Parent Is Nothing Then Return
            Dim over = RectangleToScreen(ClientRectangle).Contains(Control.MousePosition)
            Dim w = If(over, mFullWidth, AutoHideWidth)
            If Width <> w Then
                Width = w
                If over Then BringToFront()
            End If
        End Sub
    End Class

    Public Class ControlContainer
        Inherits Panel
    End Class

End Namespace
