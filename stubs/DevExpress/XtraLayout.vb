' Stand-in for DevExpress.XtraLayout (not to be had here): a layout control places each item's
' control at the item's Location/Size (after a label for the item's Text); items set to
' LayoutVisibility.Never hide their control.
Namespace DevExpress.XtraLayout

    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum

    Public Class BaseLayoutItem
        Implements System.ComponentModel.ISupportInitialize
        Private mVisibility As DevExpress.XtraLayout.Utils.LayoutVisibility
        Friend Owner As LayoutControl
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property CustomizationFormText As String = ""
        Public Property TextVisible As Boolean = True
        Public Property TextSize As Size
        Public Property Location As Point
        Public Property Size As Size
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property Padding As DevExpress.XtraLayout.Utils.Padding
        Public Property AllowHotTrack As Boolean
        Public ReadOnly Property AppearanceItemCaption As New DevExpress.Utils.AppearanceObject
        Public Property Visibility As DevExpress.XtraLayout.Utils.LayoutVisibility
            Get
                Return mVisibility
            End Get
            Set(value As DevExpress.XtraLayout.Utils.LayoutVisibility)
                mVisibility = value
                If Owner IsNot Nothing Then Owner.PerformLayout()
            End Set
        End Property
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Public Property Control As Control
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Public ReadOnly Property Items As New LayoutItemCollection
        Public Property EnableIndentsWithoutBorders As DevExpress.Utils.DefaultBoolean
        Public Property GroupBordersVisible As Boolean = True
    End Class

    Public Class LayoutItemCollection
        Inherits List(Of BaseLayoutItem)
        Public Overloads Sub AddRange(ByVal items As BaseLayoutItem())
            MyBase.AddRange(items)
        End Sub
    End Class

    Public Class LayoutControl
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize
        Private ReadOnly mLabels As New Dictionary(Of LayoutControlItem, Label)
        Public Property Root As LayoutControlGroup
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        ''' <summary>
        ''' No customization menu exists in this stub, whatever this holds, while DevExpress offers
        ''' one on right-click when it is set.
        ''' </summary>
        Public Property AllowCustomizationMenu As Boolean = True

        Private Iterator Function AllItems(ByVal g As LayoutControlGroup) As IEnumerable(Of BaseLayoutItem)
            For Each it In g.Items
                Yield it
                Dim sub1 = TryCast(it, LayoutControlGroup)
                If sub1 IsNot Nothing Then
                    For Each x In AllItems(sub1)
                        Yield x
                    Next
                End If
            Next
        End Function

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If Root Is Nothing Then Return
            ' Only control items are placed, at their own Location and Size, while group borders
            ' and captions are not drawn. DevExpress draws a border and caption for each group
            ' whose GroupBordersVisible is set.
            For Each it In AllItems(Root).OfType(Of LayoutControlItem)()
                it.Owner = Me
                If it.Control Is Nothing Then Continue For
                ' Only Never hides an item here, so OnlyInCustomization items stay visible;
                ' DevExpress hides those outside customization mode.
                Dim shown = it.Visibility <> DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Dim textW = If(it.TextVisible AndAlso it.Text <> "", it.TextSize.Width + 6, 0)
                Dim lbl As Label = Nothing
                If textW > 0 AndAlso Not mLabels.TryGetValue(it, lbl) Then
                    lbl = New Label With {.Text = it.Text, .AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
                    mLabels(it) = lbl
                    Controls.Add(lbl)
                End If
                If lbl IsNot Nothing Then
                    lbl.Bounds = New Rectangle(it.Location.X + 2, it.Location.Y + 2, textW, it.Size.Height - 4)
                    lbl.Visible = shown
                End If
                ' An item never reaches past the control's right edge (a docked layout control may be narrower than designed).
                Dim w = Math.Min(it.Size.Width - textW - 4, ClientSize.Width - it.Location.X - textW - 4)
                it.Control.Bounds = New Rectangle(it.Location.X + 2 + textW, it.Location.Y + 2, Math.Max(w, 10), Math.Max(it.Size.Height - 4, 10))
                it.Control.Visible = shown
            Next
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            PerformLayout()
        End Sub
    End Class

End Namespace
