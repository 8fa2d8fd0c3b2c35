' Shows two spreadsheet previews for the import template picked in the constructor: the blank
' template and a filled example. On load, each workbook is copied from an embedded resource into
' an ImportMediaPlanTemplates folder under the startup path, then opened in its own spreadsheet
' control. The group box buttons save either workbook to a path the user chooses through
' SaveTemplateFile, which copies the same resource, and then select the saved file in Explorer.
' Every routine opens a wait dialog and closes it in Finally, and reports errors through MyMsgBox
' instead of rethrowing.
Imports DevExpress.Office.Utils
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports MyLibUtils
Public Class frmViewImportMediaPlanTemplate
    ''' <summary>
    ''' The constructor and both loaders treat every value other than Template1 as the list
    ''' template, but the button handler acts only on Template1 and Template4, so the buttons do
    ''' nothing for any other value.
    ''' </summary>
    Private nrTemplate As FunctiiConvertMediaPlan.MpImportTemplate

    Public Sub New(_nrTemplate As FunctiiConvertMediaPlan.MpImportTemplate)
        InitializeComponent()
        nrTemplate = _nrTemplate
        If nrTemplate = FunctiiConvertMediaPlan.MpImportTemplate.Template1 Then
            Text = " Grid Template"
        Else
            Text = " List Template"
        End If
    End Sub

    ''' <summary>
    ''' Each loader catches its own errors, so a failure while loading the template still lets the
    ''' example load. Each loader also opens and closes its own wait dialog.
    ''' </summary>
    Private Sub frmViewImportMediaPlanTemplate_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadTemplate()
        LoadTemplateExample()
    End Sub

    Private Sub LoadTemplate()
        Try
            CreateWaitDialog("import template")
            ' A folder that cannot be created ends the method early. The Finally block still runs,
            ' so the wait dialog is closed.
            Dim mTempPath As String = String.Format("{0}\ImportMediaPlanTemplates", Application.StartupPath)
            Try
                If (Not System.IO.Directory.Exists(mTempPath)) Then
                    System.IO.Directory.CreateDirectory(mTempPath)
                End If
            Catch ex As Exception
                MyMsgBox.MyErrorBox(ex, 0)
                Exit Sub
            End Try

            Dim mTargetFileTemp As String
            If nrTemplate = FunctiiConvertMediaPlan.MpImportTemplate.Template1 Then
                mTargetFileTemp = "media_plan_grid_template.xlsx"
            Else
                mTargetFileTemp = "media_plan_import_template.xlsx"
            End If
            Dim myFullFileTemp As String = String.Format("{0}\{1}", mTempPath, mTargetFileTemp)
            Try
                ' The old copy is deleted first. If the resource is missing, no file is written,
                ' and the Exists check below shows the not-found message instead of opening an
                ' out-of-date file.
                If System.IO.File.Exists(myFullFileTemp) Then System.IO.File.Delete(myFullFileTemp)
                ' Manifest resource names are the root namespace "MyTSp." plus the file name, so
                ' the embedded file must carry exactly the name chosen above.
                ' GetManifestResourceStream returns Nothing when there is no match.
                Dim stream As System.IO.Stream = Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(String.Format("MyTSp.{0}", mTargetFileTemp))
                If stream IsNot Nothing Then
                    ' FileMode.Create truncates any file still at the path. The loop copies
                    ' stream.Length bytes one at a time, so a 20,000-byte resource takes 20,000
                    ' ReadByte/WriteByte calls. CInt limits the length to the Integer range.
                    Using fs As New System.IO.FileStream(myFullFileTemp, System.IO.FileMode.Create)
                        For i As Integer = 1 To CInt(stream.Length)
                            fs.WriteByte(CType(stream.ReadByte(), Byte))
                        Next
                    End Using
                    stream.Close()
                End If
            Catch ex As Exception
                MyMsgBox.MyErrorBox(ex, 0)
                Exit Sub
            End Try

            ' The document is opened only if the copy step produced a file.
            If System.IO.File.Exists(myFullFileTemp) Then
                SpreadsheetControlTemplate.LoadDocument(myFullFileTemp)
            Else
                MyMsgBox.MyMsgBox("Template File Not Found!?", MsgBoxStyle.Critical)
            End If

        Catch ex As Exception
            MyMsgBox.MyErrorBox(ex, 0)
        Finally
            CloseWaitDialog()
        End Try
    End Sub

    Private Sub LoadTemplateExample()
        Try
            CreateWaitDialog("import example template")
            ' This mirrors LoadTemplate with the example resource names and the second control.
            ' Keep the folder, resource names and error handling of the two methods in step.
            Dim mTempPath As String = String.Format("{0}\ImportMediaPlanTemplates", Application.StartupPath)
            Try
                If (Not System.IO.Directory.Exists(mTempPath)) Then
                    System.IO.Directory.CreateDirectory(mTempPath)
                End If
            Catch ex As Exception
                MyMsgBox.MyErrorBox(ex, 0)
                Exit Sub
            End Try

            Dim mTargetFileTemp As String
            ' The grid example is chosen for Template1 and the list example for any other value,
            ' matching the choice in LoadTemplate.
            If nrTemplate = FunctiiConvertMediaPlan.MpImportTemplate.Template1 Then
                mTargetFileTemp = "media_plan_grid_example.xlsx"
            Else
                mTargetFileTemp = "media_plan_import_template_example.xlsx"
            End If
            Dim myFullFileTemp As String = String.Format("{0}\{1}", mTempPath, mTargetFileTemp)
            Try
                If System.IO.File.Exists(myFullFileTemp) Then System.IO.File.Delete(myFullFileTemp)
                Dim stream As System.IO.Stream = Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(String.Format("MyTSp.{0}", mTargetFileTemp))
                If stream IsNot Nothing Then
                    Using fs As New System.IO.FileStream(myFullFileTemp, System.IO.FileMode.Create)
                        For i As Integer = 1 To CInt(stream.Length)
                            fs.WriteByte(CType(stream.ReadByte(), Byte))
                        Next
                    End Using
                    stream.Close()
                End If
            Catch ex As Exception
                MyMsgBox.MyErrorBox(ex, 0)
                Exit Sub
            End Try

            If System.IO.File.Exists(myFullFileTemp) Then
                SpreadsheetControlTemplateExample.LoadDocument(myFullFileTemp)
            Else
                MyMsgBox.MyMsgBox("Example Template File Not Found!?", MsgBoxStyle.Critical)
            End If

        Catch ex As Exception
            MyMsgBox.MyErrorBox(ex, 0)
        Finally
            CloseWaitDialog()
        End Try

    End Sub

    ''' <summary>
    ''' The button's Tag picks the file: 0 saves the blank template and 1 saves the filled example.
    ''' The dialog is pre-filled with a suggested name, and nothing is written unless the user
    ''' confirms with OK.
    ''' </summary>
    Private Sub GroupControl_Template_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl_Template.CustomButtonClick
        If nrTemplate = FunctiiConvertMediaPlan.MpImportTemplate.Template1 Then

            ' Tag is typed Object, so this comparison to 0 is resolved at run time. A button with
            ' no Tag or another value matches neither branch.
            If CType(e.Button, DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton).Tag = 0 Then
                SaveFileDialogTemplate.FileName = "Grid_Template.xlsx"
                If SaveFileDialogTemplate.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim mTarget As String = SaveFileDialogTemplate.FileName
                    SaveTemplateFile(mTarget, "media_plan_grid_template.xlsx")
                    Try
                        ' The path is wrapped in quotes after "/select," so Explorer opens the
                        ' folder with the file highlighted, even when the path contains spaces.
                        Process.Start("explorer.exe", "/select,""" & mTarget & """")
                    Catch ex As System.ComponentModel.Win32Exception
                        ' No Explorer (not Windows): the file is saved, there is only no folder to show.
                    End Try
                End If
            End If
            If CType(e.Button, DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton).Tag = 1 Then
                SaveFileDialogTemplate.FileName = "Grid_Template_Example.xlsx"
                If SaveFileDialogTemplate.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim mTarget As String = SaveFileDialogTemplate.FileName
                    SaveTemplateFile(mTarget, "media_plan_grid_example.xlsx")
                    Try
                        Process.Start("explorer.exe", "/select,""" & mTarget & """")
                    Catch ex As System.ComponentModel.Win32Exception
                        ' No Explorer (not Windows): the file is saved, there is only no folder to show.
                    End Try
                End If
            End If

        End If

        ' This is a separate If rather than an ElseIf, so Template1 and Template4 are each tested.
        ' Here the list resources are saved under list-style suggested names.
        If nrTemplate = FunctiiConvertMediaPlan.MpImportTemplate.Template4 Then

            If CType(e.Button, DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton).Tag = 0 Then
                SaveFileDialogTemplate.FileName = "List_Template.xlsx"
                If SaveFileDialogTemplate.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim mTarget As String = SaveFileDialogTemplate.FileName
                    SaveTemplateFile(mTarget, "media_plan_import_template.xlsx")
                    Try
                        Process.Start("explorer.exe", "/select,""" & mTarget & """")
                    Catch ex As System.ComponentModel.Win32Exception
                        ' No Explorer (not Windows): the file is saved, there is only no folder to show.
                    End Try
                End If
            End If
            ' Tag 1 copies the list example resource, the same file LoadTemplateExample shows for
            ' this template.
            If CType(e.Button, DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton).Tag = 1 Then
                SaveFileDialogTemplate.FileName = "List_Template_Example.xlsx"
                If SaveFileDialogTemplate.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim mTarget As String = SaveFileDialogTemplate.FileName
                    SaveTemplateFile(mTarget, "media_plan_import_template_example.xlsx")
                    Try
                        Process.Start("explorer.exe", "/select,""" & mTarget & """")
                    Catch ex As System.ComponentModel.Win32Exception
                        ' No Explorer (not Windows): the file is saved, there is only no folder to show.
                    End Try
                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' The target path comes first and the resource file name second. An existing file at the
    ''' target is deleted, then the embedded resource is copied byte by byte. If the resource name
    ''' has no match, nothing is written.
    ''' </summary>
    Private Sub SaveTemplateFile(mTargetFile As String, mSourceFile As String)
        Try
            CreateWaitDialog("save template")
            ' The names mirror the loaders, so the copy block below has the same form as theirs.
            Dim mTargetFileTemp As String = mSourceFile
            Dim myFullFileTemp As String = mTargetFile
            Try
                If System.IO.File.Exists(myFullFileTemp) Then System.IO.File.Delete(myFullFileTemp)
                Dim stream As System.IO.Stream = Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(String.Format("MyTSp.{0}", mTargetFileTemp))
                If stream IsNot Nothing Then
                    ' FileMode.Create replaces the file, and the loop runs once per byte of the
                    ' resource stream, as in the loaders.
                    Using fs As New System.IO.FileStream(myFullFileTemp, System.IO.FileMode.Create)
                        For i As Integer = 1 To CInt(stream.Length)
                            fs.WriteByte(CType(stream.ReadByte(), Byte))
                        Next
                    End Using
                    stream.Close()
                End If
            Catch ex As Exception
                ' The error is reported here and the method returns. The caller still goes on to
                ' open Explorer, because this method does not tell it that the save failed.
                MyMsgBox.MyErrorBox(ex, 0)
                Exit Sub
            End Try

        Catch ex As Exception
            MyMsgBox.MyErrorBox(ex, 0)
        Finally
            ' This runs after the early Exit Sub too, so the wait dialog never stays open after a
            ' failed save.
            CloseWaitDialog()
        End Try
    End Sub

End Class
