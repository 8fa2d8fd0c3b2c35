' Stand-in for DevExpress.XtraSpreadsheet.UI (not to be had here): the spreadsheet's file bar; its
' buttons run their command on the controller's spreadsheet (new, open, save, save as).
Namespace DevExpress.XtraSpreadsheet.UI

    Public Class SpreadsheetCommandBarButtonItem
        Inherits DevExpress.XtraBars.BarButtonItem
        Private mCommand As String = ""
        Friend Control As DevExpress.XtraSpreadsheet.SpreadsheetControl
        Private Shared ReadOnly Captions As New Dictionary(Of String, String) From {
            {"FileNew", "New"}, {"FileOpen", "Open"}, {"FileSave", "Save"}, {"FileSaveAs", "Save As"}, {"FileQuickPrint", "Quick Print"},
            {"FilePrint", "Print"}, {"FilePrintPreview", "Print Preview"}, {"FileUndo", "Undo"}, {"FileRedo", "Redo"},
            {"FileEncrypt", "Encrypt"}, {"FileShowDocumentProperties", "Properties"}}
        Private Shared ReadOnly Runnable As String() = {"FileNew", "FileOpen", "FileSave", "FileSaveAs"}

        ''' <summary>The command; the ones the stand-in cannot run (print, undo, encrypt, properties) stay disabled.</summary>
        Public Property CommandName As String
            Get
                Return mCommand
            End Get
            Set(value As String)
                mCommand = If(value, "")
                If Caption = "" AndAlso Captions.ContainsKey(mCommand) Then Caption = Captions(mCommand)
                Enabled = Runnable.Contains(mCommand)
            End Set
        End Property

        Protected Overrides Sub OnClick()
            MyBase.OnClick()
            If Control Is Nothing Then Return
            Select Case mCommand
                Case "FileNew"
                    Control.CreateNewDocument()
                Case "FileOpen"
                    ' The dialog lists only .xlsx and .xls files, while the DevExpress open
                    ' command also lists other formats the control reads, such as CSV and text
                    ' files.
                    Using d As New OpenFileDialog With {.Filter = "Excel files (*.xlsx;*.xls)|*.xlsx;*.xls"}
                        If d.ShowDialog(Control.FindForm()) = DialogResult.OK Then Control.LoadDocument(d.FileName)
                    End Using
                Case "FileSave", "FileSaveAs"
                    Dim path = CType(Control.Document, DevExpress.Spreadsheet.Workbook).Path
                    If mCommand = "FileSaveAs" OrElse path = "" Then
                        Using d As New SaveFileDialog With {.Filter = "Excel workbook (*.xlsx)|*.xlsx|Excel 97-2003 (*.xls)|*.xls", .FileName = IO.Path.GetFileName(path)}
                            If d.ShowDialog(Control.FindForm()) <> DialogResult.OK Then Return
                            path = d.FileName
                        End Using
                    End If
                    Control.SaveDocument(path)
                    CType(Control.Document, DevExpress.Spreadsheet.Workbook).Path = path
            End Select
        End Sub
    End Class

    Public Class CommonBar
        Inherits DevExpress.XtraBars.Bar
        Public Property Control As DevExpress.XtraSpreadsheet.SpreadsheetControl
    End Class

    Public Class SpreadsheetBarController
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize
        Private mControl As DevExpress.XtraSpreadsheet.SpreadsheetControl
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property BarItems As New List(Of SpreadsheetCommandBarButtonItem)
        Public Property Control As DevExpress.XtraSpreadsheet.SpreadsheetControl
            Get
                Return mControl
            End Get
            Set(value As DevExpress.XtraSpreadsheet.SpreadsheetControl)
                mControl = value
                BarItems.ForEach(Sub(b) b.Control = value)
            End Set
        End Property
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            BarItems.ForEach(Sub(b) b.Control = mControl)
        End Sub
    End Class

End Namespace
