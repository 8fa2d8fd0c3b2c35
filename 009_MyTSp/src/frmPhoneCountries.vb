Imports System.Globalization
Imports PhoneNumbers

''' <summary>
''' Picks the country of a phone number (ucPhone's button): every region the phone-number library knows,
''' as "code  +calling code  name", the one given to New selected; after OK SelectedCountryCode is the
''' two-letter code picked.
''' </summary>
Public Class frmPhoneCountries
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents lstCountries As New ListBox With {.Name = "lstCountries", .Dock = DockStyle.Fill, .IntegralHeight = False}
    Friend WithEvents cmdOK As New DevExpress.XtraEditors.SimpleButton With {.Name = "cmdOK", .Text = "Select", .Dock = DockStyle.Right, .Width = 112}
    Friend WithEvents cmdCancel As New DevExpress.XtraEditors.SimpleButton With {.Name = "cmdCancel", .Text = "Cancel", .Dock = DockStyle.Right, .Width = 112}
    ''' <summary>
    ''' Filled in step with lstCountries.Items in New, so list index i and mCodes(i) always refer to
    ''' the same region; SelectedCountryCode relies on that pairing.
    ''' </summary>
    Private ReadOnly mCodes As New List(Of String)

    Public ReadOnly Property SelectedCountryCode As String
        Get
            ' With nothing selected the property gives an empty string instead of indexing mCodes
            ' with -1.
            Return If(lstCountries.SelectedIndex < 0, "", mCodes(lstCountries.SelectedIndex))
        End Get
    End Property

    Public Sub New(ByVal countryCode As String)
        Text = " Country"
        Size = New Size(420, 520)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        Dim buttons As New Panel With {.Dock = DockStyle.Bottom, .Height = 40, .Padding = New Padding(4)}
        buttons.Controls.AddRange(New Control() {cmdOK, cmdCancel})
        Controls.AddRange(New Control() {lstCountries, buttons})
        AcceptButton = cmdOK
        CancelButton = cmdCancel

        Dim util As PhoneNumberUtil = PhoneNumberUtil.GetInstance()
        ' Regions are sorted by their two-letter code, so the list is in code order, not in order
        ' of country name.
        For Each region As String In util.GetSupportedRegions().OrderBy(Function(r) r)
            Dim name As String = region
            Try
                ' RegionInfo throws ArgumentException for a region it does not know; the
                ' two-letter code is then kept as the shown name.
                name = New RegionInfo(region).EnglishName
            Catch ex As ArgumentException ' a region .NET does not name
            End Try
            mCodes.Add(region)
            ' Each line is code, two spaces, plus sign and calling code, two spaces, name; for
            ' example region GB would show as "GB  +44  United Kingdom".
            lstCountries.Items.Add(String.Format("{0}  +{1}  {2}", region, util.GetCountryCodeForRegion(region), name))
        Next
        ' The given code is trimmed and upper-cased before the lookup, and Nothing becomes an
        ' empty string; a code not in the list gives IndexOf -1, which leaves no row selected.
        lstCountries.SelectedIndex = mCodes.IndexOf(CStr(If(countryCode, "")).Trim().ToUpperInvariant())
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click, lstCountries.DoubleClick
        ' A double-click on the list also lands here, and with no row selected neither the button
        ' nor the double-click closes the dialog.
        If lstCountries.SelectedIndex >= 0 Then DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
