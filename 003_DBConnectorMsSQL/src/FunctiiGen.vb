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
        Dim s As String = intime.ToString
        Dim h As String = ""
        Dim m As String = ""
        ' ToString follows the current culture, so this branch runs only when that culture writes
        ' a "." separator.
        If s.IndexOf(".") = -1 Then
            h = s.PadLeft(2, "0"c)
            m = "00"
        Else
            Dim v() As String = s.Split("."c)
            h = v(0).PadLeft(2, "0"c)
            m = v(1).PadLeft(2, "0"c)
        End If
        Return String.Format("{0}:{1}", h, m)
    End Function

    Public Enum enmRequests As Integer
        Replace = 0
        Inventory = 1
    End Enum

End Module
