' A user control that pairs a country drop-down with a phone text box and checks the typed number
' against the selected country using the PhoneNumbers library. On load, the drop-down is filled
' with one entry per region, found by cycling through the specific cultures. The same check serves
' two paths: the text box's Validating event, and a public method callers can query. Two plain
' data-holder classes follow.
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports PhoneNumbers
Imports System.Globalization
Imports MyBraveBexLibP.ThisApp
Imports MyBraveBexLibObj.Utils.ModuleUtils

Public Class ucPhoneNumber


    ''' <summary>
    ''' Skipped in the designer because filling the list switches the application's culture.
    ''' </summary>
    Private Sub ucPhoneNumber_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not DesignMode Then
            Height = txtPhone.Height
            GetCountryCodes()
        End If
    End Sub


    ''' <summary>
    ''' Keeps the control exactly as tall as the text box, so it can't be stretched vertically.
    ''' </summary>
    Private Sub ucPhoneNumber_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Height = txtPhone.Height

    End Sub

    ''' <summary>
    ''' Each specific culture is made current in turn so RegionInfo.CurrentRegion can yield its
    ''' region. Several cultures share a region, such as en-US and es-US, so entries are
    ''' de-duplicated by two-letter code.
    ''' </summary>
    Private Sub GetCountryCodes()
        Dim loc = RegionInfo.CurrentRegion.DisplayName
        Dim country As String
        Dim countryshortCode As String


        Dim cultures() As CultureInfo

        ' Holds the region codes already added to the drop-down.
        Dim CountryList As New ArrayList()
        Dim cultureInUse As String = My.Application.Culture.Name
        cultures = CultureInfo.GetCultures(CultureTypes.SpecificCultures)
        For Each culture As CultureInfo In cultures
            My.Application.ChangeCulture(culture.Name)
            country = RegionInfo.CurrentRegion.DisplayName
            countryshortCode = RegionInfo.CurrentRegion.TwoLetterISORegionName
            If Not CountryList.Contains(countryshortCode) Then
                ' The item value is the two-letter code, so the combo's EditValue can be passed
                ' directly to Parse as the region.
                cmbCountries.Properties.Items.Add(country, countryshortCode, -1)
                CountryList.Add(countryshortCode)
            End If
            ' Without this, the next pass could read a cached region instead of the new culture's
            ' region.
            My.Application.Culture.ClearCachedData()
        Next
        ' The program's own culture comes back once the list is built.
        My.Application.ChangeCulture(cultureInUse)

        ' Shows at most 30 rows; shorter lists show all their items.
        cmbCountries.Properties.DropDownRows = Math.Min(30, cmbCountries.Properties.Items.Count)
        ' Preselects the region code "RO".
        cmbCountries.EditValue = "RO"
    End Sub




    ''' <summary>
    ''' Strips separators and writes the cleaned text back. For example, "(021) 123-45" becomes
    ''' "02112345". Focus is held when the number can't be parsed or isn't valid for the region. An
    ''' empty country or empty phone passes.
    ''' </summary>
    Private Sub txtPhone_Validating(sender As Object, e As CancelEventArgs) Handles txtPhone.Validating
        Dim aa As String = txtPhone.Text
        If Not IsDBNullOrNothingOrEmpty(cmbCountries.EditValue) Then
            If Not IsDBNullOrNothingOrEmpty(txtPhone.Text) Then
                aa = txtPhone.Text.Trim
                aa = aa.Replace(".", "").Replace("-", "").Replace(",", "").Replace("(", "").Replace(")", "").Replace("[", "").Replace("]", "").Replace(" ", "")
                If (txtPhone.Text <> aa) Then
                    txtPhone.Text = aa
                End If
                Dim phoneUtil As PhoneNumberUtil = PhoneNumberUtil.GetInstance()
                Try
                    ' Numbers starting with "+" take their country from the prefix, and the
                    ' selected region is only the default. Unparseable text throws
                    ' NumberParseException.
                    Dim PPPhoto As PhoneNumbers.PhoneNumber = phoneUtil.Parse(aa, cmbCountries.EditValue)
                    Dim isValid As Boolean = phoneUtil.IsValidNumber(PPPhoto)
                    e.Cancel = Not isValid
                Catch ex As NumberParseException
                    e.Cancel = True
                End Try
            Else
                e.Cancel = False
            End If
        Else
            e.Cancel = False
        End If

    End Sub

    ''' <summary>
    ''' Applies the same rules as the Validating handler and likewise rewrites the text, but returns
    ''' the result instead of cancelling. Empty input counts as valid.
    ''' </summary>
    Public Function IsPhoneNumberValid() As Boolean
        Dim returnBoolean As Boolean = False
        Dim aa As String = txtPhone.Text
        If Not IsDBNullOrNothingOrEmpty(cmbCountries.EditValue) Then
            If Not IsDBNullOrNothingOrEmpty(txtPhone.Text) Then
                aa = txtPhone.Text.Trim
                aa = aa.Replace(".", "").Replace("-", "").Replace(",", "").Replace("(", "").Replace(")", "").Replace("[", "").Replace("]", "").Replace(" ", "")
                If (txtPhone.Text <> aa) Then
                    txtPhone.Text = aa
                End If
                Dim phoneUtil As PhoneNumberUtil = PhoneNumberUtil.GetInstance()
                Try
                    Dim PPPhoto As PhoneNumbers.PhoneNumber = phoneUtil.Parse(aa, cmbCountries.EditValue)
                    returnBoolean = phoneUtil.IsValidNumber(PPPhoto)
                Catch ex As NumberParseException
                    returnBoolean = False
                End Try
            Else
                returnBoolean = True
            End If
        Else
            returnBoolean = True
        End If
        Return returnBoolean
    End Function

    ''' <summary>
    ''' Only the phone text is exposed; the selected country isn't included.
    ''' </summary>
    Public Property EditValue As String
        Get
            Return txtPhone.EditValue
        End Get
        Set(value As String)
            txtPhone.EditValue = value
        End Set
    End Property


    Private _isReadOnly As Boolean = False

    ''' <summary>
    ''' Applies to both editors at once.
    ''' </summary>
    Public Property isReadOnly As Boolean
        Get
            Return _isReadOnly
        End Get
        Set(value As Boolean)
            _isReadOnly = value
            txtPhone.ReadOnly = _isReadOnly
            cmbCountries.ReadOnly = _isReadOnly
        End Set
    End Property

End Class

''' <summary>
''' Holds an id, a status and two values; every constructor argument is optional.
''' </summary>
Public Class clsObject4prop
    Public propID As Object
    Public propStatus As Integer
    Public propValue1 As Object
    Public propValue2 As Object
    Public Sub New(Optional _propID As String = Nothing, Optional _propStatus As Integer = 0, Optional _propValue1 As Object = Nothing, Optional _propValue2 As Object = Nothing)
        propID = _propID
        propValue1 = _propValue1
        propValue2 = _propValue2
        propStatus = _propStatus
    End Sub

End Class

''' <summary>
''' Describes one extra SQL parameter by name, SqlDbType and value.
''' </summary>
Public Class clsUcSelectExtraParameters
    Public ExtraParameter_name As String
    Public ExtraParameter_type As SqlDbType
    Public ExtraParameter_value As Object
End Class

