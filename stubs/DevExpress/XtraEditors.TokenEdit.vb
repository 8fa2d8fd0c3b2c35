' Stand-in for the token editor of DevExpress.XtraEditors (not to be had here): a text box whose
' value is the tokens joined by the separator; each typed token is checked through ValidateToken
' when the editor is left, and the known tokens are offered as completions. Called members only.
Namespace DevExpress.XtraEditors

    Public Enum TokenEditMode
        [Default]
        Manual
        TokenList
    End Enum

    Public Class TokenEditToken
        Public Sub New(ByVal description As String, ByVal value As Object)
            Me.Description = description
            Me.Value = value
        End Sub
        Public ReadOnly Property Description As String
        Public ReadOnly Property Value As Object
    End Class

    Public Class TokenEditTokenCollection
        Inherits List(Of TokenEditToken)
        Friend Changed As Action
        Public Sub AddToken(ByVal description As String, ByVal value As Object)
            Add(New TokenEditToken(description, value))
            ' Only AddToken refreshes the completions; tokens put in through List's own Add are
            ' not offered, whereas DevExpress offers every token in the collection.
            Changed?.Invoke()
        End Sub
    End Class

    Public Class TokenEditValidateTokenEventArgs
        Inherits EventArgs
        Public Sub New(ByVal description As String)
            Me.Description = description
        End Sub
        Public ReadOnly Property Description As String
        Public Property IsValid As Boolean = True
    End Class

    Public Delegate Sub TokenEditValidateTokenEventHandler(ByVal sender As Object, ByVal e As TokenEditValidateTokenEventArgs)

    Public Class RepositoryItemTokenEdit
        Inherits DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property EditMode As TokenEditMode
        Public ReadOnly Property Separators As New List(Of String)
        Public ReadOnly Property Tokens As New TokenEditTokenCollection
    End Class

    Public Class TokenEdit
        Inherits TextBox
        Public Event ValidateToken As TokenEditValidateTokenEventHandler
        Public Event EditValueChanged As EventHandler
        Public ReadOnly Property Properties As New RepositoryItemTokenEdit

        Public Sub New()
            Properties.Tokens.Changed = AddressOf ShowCompletions
        End Sub

        Private ReadOnly Property Separator As String
            Get
                Return If(Properties.Separators.Count > 0, Properties.Separators(0), ",")
            End Get
        End Property

        ''' <summary>The valid tokens joined by the separator; Nothing when there is none.</summary>
        Public Property EditValue As Object
            Get
                ' Returns the typed descriptions as text; token values play no part, unlike
                ' DevExpress, whose EditValue is built from the chosen tokens' values.
                Return If(Text.Trim() = "", Nothing, Text)
            End Get
            Set(value As Object)
                Text = If(value Is Nothing OrElse value Is DBNull.Value, "", value.ToString())
            End Set
        End Property

        Private Sub ShowCompletions()
            AutoCompleteCustomSource.Clear()
            AutoCompleteCustomSource.AddRange(Properties.Tokens.Select(Function(t) t.Description).ToArray())
            AutoCompleteSource = AutoCompleteSource.CustomSource
            AutoCompleteMode = AutoCompleteMode.SuggestAppend
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Keeps the tokens ValidateToken accepts, drops the others.</summary>
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Dim kept As New List(Of String)
            For Each part In Text.Split(New String() {Separator}, StringSplitOptions.RemoveEmptyEntries)
                Dim a As New TokenEditValidateTokenEventArgs(part.Trim())
                RaiseEvent ValidateToken(Me, a)
                If a.IsValid Then kept.Add(a.Description)
            Next
            Text = String.Join(Separator, kept)
            MyBase.OnLeave(e)
        End Sub
    End Class

End Namespace
