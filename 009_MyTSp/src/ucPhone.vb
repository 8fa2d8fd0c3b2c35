' Provides a phone-number button editor that keeps the chosen country code in Tag, starting at
' "RO", and shows it as the button caption. Validation strips punctuation and spaces from the
' typed number but never blocks focus change. The button opens a country picker seeded with the
' current Tag; on OK, the caption and Tag take the picked code.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class ucPhone
#Region " constructors "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Wrapping the button changes in BeginInit/EndInit applies them as one batch before the
        ' repaint.
        Me.Properties.BeginInit()

        Me.Tag = "RO"
        Me.Properties.Buttons.Clear()
        Me.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
        Me.Properties.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph
        Me.Properties.Buttons(0).Caption = " RO "

        Me.Properties.EndInit()
        Me.Invalidate()

    End Sub

#End Region 'constructors

#Region " methods "

    Private Sub ucPhone_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Validating

        Dim ph As String = Text

        If Not (IsDBNullOrNothingOrEmpty(Text)) Then

            ph = Text.Trim()

            'remove invalid  characters
            ph = ph.Replace(".", "").Replace("-", "").Replace(",", "").Replace("(", "").Replace(")", "").Replace("[", "").Replace("]", "").Replace(" ", "")

            ' Assigning only on a real change avoids rewriting an already clean number.
            If Text <> ph Then
                Text = ph
            End If
        Else
            e.Cancel = False
        End If

    End Sub

    Private Sub ucPhone_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles MyBase.ButtonClick

        ' The current code is passed in so the picker opens on it, and Using disposes the dialog
        ' after it closes.
        Using frm As New frmPhoneCountries(Tag)
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Me.Properties.BeginInit()
                Me.Properties.Buttons(0).Kind = ButtonPredefines.Glyph
                Me.Properties.Buttons(0).Caption = String.Format(" {0} ", frm.SelectedCountryCode)
                Tag = frm.SelectedCountryCode
                Me.Properties.EndInit()
                Me.Invalidate()
            End If
        End Using

    End Sub

#End Region 'methods

End Class
