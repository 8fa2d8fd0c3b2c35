' Wraps a text box with a button and an open-file dialog so a user can pick a file. The file is
' picked through the button or typed. Filter, filter index and initial directory pass straight
' through to the dialog, and the chosen path lives only in the text box. The dialog result is
' written there, and listeners are told through FileHasBeenSelected.
Imports DevExpress.Utils
Imports System.IO
Imports DevExpress.XtraEditors.Controls

Public Class ucOpenFile

#Region "   Properties  "
    Public Event FileHasBeenSelected()

    Public Property FileFilter() As String
        Get
            Return OpenFileDialog1.Filter
        End Get
        Set(ByVal Value As String)

            OpenFileDialog1.Filter = Value

            ' Each set builds a new tooltip showing the raw filter string, replacing any earlier
            ' one on the text box.
            Dim SuperToolTip4 As SuperToolTip = New SuperToolTip()
            Dim ToolTipTitleItem4 As ToolTipTitleItem = New ToolTipTitleItem()
            Dim ToolTipItem4 As ToolTipItem = New ToolTipItem()

            ToolTipTitleItem4.Text = "Allowed File Types:"
            ToolTipItem4.LeftIndent = 6
            ToolTipItem4.Text = Value
            SuperToolTip4.Items.Add(ToolTipTitleItem4)
            SuperToolTip4.Items.Add(ToolTipItem4)
            Me.txtFile.SuperTip = SuperToolTip4

        End Set
    End Property

    Public Property FilterIndex() As Integer
        Get
            Return OpenFileDialog1.FilterIndex
        End Get
        Set(ByVal Value As Integer)
            OpenFileDialog1.FilterIndex = Value
        End Set
    End Property

    Public Property FileName() As String
        Get
            ' Can be Nothing or blank, so callers should check HasFileName first.
            Return txtFile.EditValue
        End Get
        Set(ByVal Value As String)
            txtFile.EditValue = Value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return GroupControl1.Text
        End Get
        Set(ByVal Value As String)
            GroupControl1.Text = Value
        End Set
    End Property

    Public Property InitialDirectory() As String
        Get
            Return OpenFileDialog1.InitialDirectory
        End Get
        Set(ByVal Value As String)
            OpenFileDialog1.InitialDirectory = Value
        End Set
    End Property

    Public ReadOnly Property FileExtension() As String
        Get
            Dim s As String
            If Me.HasFileName Then
                ' Yields the lowercased extension with its dot, e.g. "C:\Data\Report.XLSX" gives
                ' ".xlsx".
                Dim FI As FileInfo = New FileInfo(Me.FileName)
                s = FI.Extension.ToLower

            Else
                s = ""
            End If
            Return s
        End Get

    End Property

    Public ReadOnly Property HasFileName As Boolean
        Get
            ' Text that is only whitespace counts as no file name.
            If txtFile.EditValue IsNot Nothing AndAlso txtFile.Text.Trim <> "" Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Click in editfile
    ''' </summary>
    Private Sub txtFile_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFile.ButtonClick
        ' Clearing the dialog's name stops it from offering the previous pick as the default.
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Reached only on OK; a cancelled dialog leaves the text and event untouched.
            txtFile.Text = OpenFileDialog1.FileName

            RaiseEvent FileHasBeenSelected()
        End If

    End Sub
End Class
