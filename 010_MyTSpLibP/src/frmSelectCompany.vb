' Shows a dialog listing companies from the first table of a given DataSet, sorted by name, and
' hands the choice back through public fields. When filtered is True, only rows with sel = 1 are
' listed and the first one is preselected. The caller reads cy_id and cy_name after the dialog
' closes with OK.
Imports MyLibUtils.MyMsgBox.ModuleUtilsMsgBox
Public Class frmSelectCompany
    ''' <summary>
    ''' Holds whatever the combo's EditValue gives, which is the cy_id value stored with each item.
    ''' </summary>
    Public cy_id As Object
    Public cy_name As String = ""

    Public Sub New(ByVal mDScompanies As DataSet, ByVal filtered As Boolean)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        cmbCompanies.Properties.Items.Clear()
        If Not mDScompanies Is Nothing Then
            Dim iRows As Integer
            Dim oDRV As DataRowView
            ' This sorts the caller's own DefaultView, not a copy.
            mDScompanies.Tables(0).DefaultView.Sort = "cy_name"
            For iRows = 0 To mDScompanies.Tables(0).DefaultView.Count - 1
                oDRV = mDScompanies.Tables(0).DefaultView(iRows)
                If Not filtered Then
                    ' Each item shows cy_name and stores cy_id as its value.
                    cmbCompanies.Properties.Items.Add(oDRV("cy_name"), oDRV("cy_id"), -1)
                ElseIf oDRV("sel") = 1 Then
                    cmbCompanies.Properties.Items.Add(oDRV("cy_name"), oDRV("cy_id"), -1)

                End If
            Next
            If filtered Then
                ' Only filtered mode preselects an item; unfiltered lists start with nothing
                ' chosen.
                cmbCompanies.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' With no selection, the dialog stays open because DialogResult is left unset.
        If Not (cmbCompanies.EditValue Is Nothing) Then
            cy_id = cmbCompanies.EditValue
            cy_name = cmbCompanies.Text
            Me.DialogResult = DialogResult.OK
        Else
            MyMsgBox("No company!", MsgBoxStyle.Critical)
        End If
    End Sub
End Class
