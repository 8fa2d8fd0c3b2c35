Imports System.Data.SqlClient
Imports System.DirectoryServices
Imports System.Reflection
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList.Columns
Imports LibEnms

Public Module FunctiiGen
    ''' <summary>
    ''' The text after the point is used as minutes unchanged and left-padded, so 7.45 gives "07:45"
    ''' and 7.5 gives "07:05".
    ''' </summary>
    Function ParseTime(ByVal intime As Double) As String
        Dim s As String = intime.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Dim h As String = ""
        Dim m As String = ""
        ' ToString uses the invariant culture, which always writes a "." separator, so this branch
        ' runs only for whole numbers.
        If s.IndexOf(".") = -1 Then
            h = s.PadLeft(2, "0"c)
            m = "00"
        Else
            Dim v() As String = s.Split("."c)
            h = v(0).PadLeft(2, "0"c)
            m = v(1).PadRight(2, "0"c)
        End If
        Return String.Format("{0}:{1}", h, m)
    End Function

    ''' <summary>
    ''' Reads a date cell's text as the template's DateFormat says (0 Excel serial number,
    ''' 1 dd/MM/yyyy, 2 MM/dd/yyyy, 3 yyyy/MM/dd, "/" being DateSeparator) and returns its ticks;
    ''' 0 when the text does not fit.
    ''' </summary>
    Function ParseDate02(ByVal mValue As String, ByVal DateFormat As Integer, ByVal DateSeparator As String) As Long
        Dim inv = Globalization.CultureInfo.InvariantCulture
        Dim s As String = If(mValue, "").Trim
        Dim d As Date
        Dim n As Double
        If DateFormat = 0 Then
            If Double.TryParse(s.Replace(","c, "."c), Globalization.NumberStyles.Float, inv, n) AndAlso n > 0 AndAlso n < 2958466 Then Return Date.FromOADate(n).Date.Ticks
            Return 0
        End If
        Dim fmt() As String = {"", "d/M/yyyy", "M/d/yyyy", "yyyy/M/d"}
        If DateFormat < 1 OrElse DateFormat > 3 Then Return 0
        Dim sep As String = If(String.IsNullOrEmpty(DateSeparator), "/", DateSeparator)
        If Date.TryParseExact(s.TrimEnd(sep.ToCharArray), fmt(DateFormat).Replace("/", "'" & sep & "'"), inv, Globalization.DateTimeStyles.None, d) Then Return d.Ticks
        Return 0
    End Function

    ''' <summary>
    ''' Reads a time cell's text as the template's TimeFormat says (0 Excel day fraction, or the time
    ''' as Excel shows it, H:mm; 1 number h.mm, 2 text H:mm) and returns it as "HH:mm"; "" when the
    ''' text does not fit.
    ''' </summary>
    Function ParseTime02(ByVal mValue As String, ByVal TimeFormat As Integer) As String
        Dim inv = Globalization.CultureInfo.InvariantCulture
        Dim s As String = If(mValue, "").Trim.Replace(","c, "."c)
        Dim n As Double
        Dim t As TimeSpan
        Select Case TimeFormat
            Case 0
                If Not Double.TryParse(s, Globalization.NumberStyles.Float, inv, n) OrElse n < 0 Then Return ParseTime02(s, 2)
                Dim mins As Integer = CInt(Math.Round((n - Math.Floor(n)) * 1440)) Mod 1440
                Return String.Format("{0:00}:{1:00}", mins \ 60, mins Mod 60)
            Case 1
                If Not Double.TryParse(s, Globalization.NumberStyles.Float, inv, n) OrElse n < 0 Then Return ""
                Dim v() As String = s.Split("."c)
                Dim m As String = If(v.Length > 1, v(1), "0")
                If CInt(m) > 59 OrElse Math.Floor(n) > 24 Then Return ""
                Return String.Format("{0}:{1}", CInt(Math.Floor(n)).ToString.PadLeft(2, "0"c), m.PadLeft(2, "0"c))
            Case 2
                If TimeSpan.TryParseExact(s, {"h\:mm", "hh\:mm", "h\:mm\:ss", "hh\:mm\:ss"}, inv, t) Then Return String.Format("{0:00}:{1:00}", t.Hours, t.Minutes)
        End Select
        Return ""
    End Function

    Public Enum enmRequests As Integer
        Replace = 0
        Inventory = 1
    End Enum

End Module
