' Stand-in for DevExpress.XtraEditors.MemoExEdit (not to be had here): a box showing the text, whose
' Combo button opens a multi-line editor under it; closing that editor keeps its text.
Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemButtonEdit
        Public Property ShowIcon As Boolean = True
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Public Class MemoExEdit
        Inherits PopupBaseEdit
        Private mReadOnly As Boolean
        Public Property MenuManager As Object

        Protected Overrides Function CreateProperties() As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
            Return New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
        End Function
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
            Get
                Return DirectCast(MyBase.Properties, DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit)
            End Get
        End Property

        ''' <summary>When set, the drop-down editor shows the text without letting it change.</summary>
        Public Shadows Property [ReadOnly] As Boolean
            Get
                Return mReadOnly
            End Get
            Set(value As Boolean)
                mReadOnly = value
            End Set
        End Property

        Public Overrides Sub ShowPopup()
            If IsPopupOpen Then Return
            Dim memo As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Text = Text, .ReadOnly = mReadOnly, .Size = New Size(Math.Max(Width, 200), 120)}
            ShowDropDown(memo)
            AddHandler mDrop.Closed, Sub() If Not mReadOnly Then Text = memo.Text
            memo.Focus()
        End Sub
    End Class

End Namespace
