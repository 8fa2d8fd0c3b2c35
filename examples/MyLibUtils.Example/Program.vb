Imports MyLibUtils.MyVAT

''' <summary>
''' The host's part for 002_MyLibUtils: one form with the Excel column-mapping wizard
''' (ucOpenFileSetup), a folder picker (ucFolderBrowser in a dialog) and the VAT-number check
''' (clsVerifyVAT against the VIES page of the settings).
''' </summary>
Module Program
    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread for the dialogs and
    ''' drag-and-drop its controls use, so Main carries STAThread.
    ''' </summary>
    <STAThread>
    Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New frmUtils())
    End Sub
End Module

Public Class frmUtils
    Inherits Form

    ''' <summary>
    ''' The controls that have handlers below are declared WithEvents so their Handles clauses bind
    ''' to them. The labels and text boxes get no events and are plain fields.
    ''' </summary>
    Friend WithEvents UcOpenFileSetup1 As New MyLibUtils.ucOpenFileSetup With {.Dock = DockStyle.Fill}
    Friend WithEvents cmdValidate As New Button With {.Text = "Validate columns", .AutoSize = True}
    Friend lblColumns As New Label With {.AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}
    Friend WithEvents cmdFolder As New Button With {.Text = "Choose folder...", .AutoSize = True}
    Friend txtFolder As New TextBox With {.Width = 300, .ReadOnly = True}
    ''' <summary>
    ''' The box starts filled, so Check VAT sends this value to CheckCUI as it is unless the user
    ''' changes it.
    ''' </summary>
    Friend txtVAT As New TextBox With {.Width = 120, .Text = "RO12345674"}
    Friend WithEvents cmdVAT As New Button With {.Text = "Check VAT", .AutoSize = True}
    Friend lblCompany As New Label With {.AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}

    Public Sub New()
        Text = "MyLibUtils example"
        Size = New Size(1000, 700)
        UcOpenFileSetup1.Title = "Media plan file"
        UcOpenFileSetup1.FileFilter = "Excel|*.xls;*.xlsx"
        ' Init_mDSfields runs before the three AddField calls, and all four run in the
        ' constructor, before the control is first shown.
        UcOpenFileSetup1.Init_mDSfields()
        UcOpenFileSetup1.AddField("Channel", ",channel,ch,", 1)
        UcOpenFileSetup1.AddField("Date", ",date,day,", 1)
        UcOpenFileSetup1.AddField("Spots", ",spots,count,", 0, "numeric")
        Dim bottom As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 70, .Padding = New Padding(4)}
        bottom.Controls.AddRange(New Control() {cmdValidate, lblColumns, cmdFolder, txtFolder, txtVAT, cmdVAT, lblCompany})
        ' A flow break after lblColumns keeps the validate button and its result on the first line
        ' of the bottom panel. The folder and VAT controls wrap to a second line.
        bottom.SetFlowBreak(lblColumns, True)
        ' The fill-docked control is added first and the bottom panel last. Windows Forms docks
        ' the last-added control first, so the panel takes its 70-pixel strip and the
        ' column-mapping control fills what is left. Reversing the two Add calls would let the
        ' fill control lie under the panel.
        Controls.Add(UcOpenFileSetup1)
        Controls.Add(bottom)
    End Sub

    Private Sub cmdValidate_Click(sender As Object, e As EventArgs) Handles cmdValidate.Click
        ' When the columns do not validate, the handler stops and the label keeps its previous
        ' text.
        If Not UcOpenFileSetup1.ValidateColumns() Then Exit Sub
        ' GetFieldsNrCols is called before FieldsCollection is read, and the label then shows each
        ' field's ColumnNr.
        UcOpenFileSetup1.GetFieldsNrCols()
        ' ColumnNr and SheetNr are printed plus one, while FirstRowToStart is printed as it is.
        ' For example, ColumnNr 0, ColumnNr 2, FirstRowToStart 2 and SheetNr 0 give "Channel =
        ' column 1, Date = column 3, ...; data from row 2 of sheet 1".
        lblColumns.Text = String.Join(", ", UcOpenFileSetup1.FieldsCollection.Cast(Of MyLibUtils.FieldsIBindingListRecord).
                                      Select(Function(f) String.Format("{0} = column {1}", f.Name, f.ColumnNr + 1))) &
                          String.Format("; data from row {0} of sheet {1}", UcOpenFileSetup1.FirstRowToStart, UcOpenFileSetup1.SheetNr + 1)
    End Sub

    Private Sub cmdFolder_Click(sender As Object, e As EventArgs) Handles cmdFolder.Click
        ' The Using block disposes the dialog form after ShowDialog returns, and with it the
        ' folder browser it contains.
        Using f As New Form With {.Text = "Choose a folder", .Size = New Size(500, 460), .StartPosition = FormStartPosition.CenterParent}
            Dim uc As New MyLibUtils.ucFolderBrowser With {.Dock = DockStyle.Fill}
            ' Every node selection overwrites txtFolder at once, and the dialog has no OK or
            ' Cancel button. Whatever node was selected last before the window closes is what
            ' stays in the box.
            AddHandler uc.ExpTreeNodeSelected, Sub(path, item) txtFolder.Text = path
            f.Controls.Add(uc)
            ' Passing Me makes this form the owner, which CenterParent uses to centre the dialog
            ' over it.
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub cmdVAT_Click(sender As Object, e As EventArgs) Handles cmdVAT.Click
        Dim v As New clsVerifyVAT With {.ShowErrors = True, .ShowResult = True}
        ' AndAlso reads CUI_Firma only after CheckCUI has returned True. Both must be true for the
        ' company details to be shown.
        If v.CheckCUI(txtVAT.Text) AndAlso v.CUI_Firma Then
            lblCompany.Text = String.Format("{0}, {1} ({2})", v.CompanyName, v.CompanyAddress, v.CompanyVAT)
        Else
            ' Every other outcome clears the label, so details from an earlier check do not stay
            ' next to a new number.
            lblCompany.Text = ""
        End If
    End Sub
End Class
