' Stand-in for DevExpress.LookAndFeel (not to be had here): skin settings kept as inert values.
Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    Public Enum ActiveLookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        WindowsXP
        Skin
    End Enum

    Public Class UserLookAndFeel
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseWindowsXPTheme As Boolean
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property SkinName As String = ""
        Public Property SkinMaskColor As Color
        Public Property SkinMaskColor2 As Color
        ''' <summary>
        ''' In this stub this is always the object itself, even when UseDefaultLookAndFeel is True.
        ''' In DevExpress the active look and feel then comes from the default one.
        ''' </summary>
        Public ReadOnly Property ActiveLookAndFeel As UserLookAndFeel
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property ActiveStyle As ActiveLookAndFeelStyle
            Get
                If UseWindowsXPTheme Then Return ActiveLookAndFeelStyle.WindowsXP
                Return CType([Enum].Parse(GetType(ActiveLookAndFeelStyle), Style.ToString()), ActiveLookAndFeelStyle)
            End Get
        End Property
        Public ReadOnly Property ActiveSkinName As String
            Get
                Return SkinName
            End Get
        End Property
        Public Sub SetSkinStyle(ByVal skinName As String)
            Me.SkinName = skinName
        End Sub
    End Class

    Public NotInheritable Class LookAndFeelHelper
        ''' <summary>No skins here: the system colour as it is.</summary>
        Public Shared Function GetSystemColor(ByVal lookAndFeel As UserLookAndFeel, ByVal color As Color) As Color
            Return color
        End Function
    End Class

End Namespace
