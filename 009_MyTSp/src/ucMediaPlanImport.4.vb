' Helpers for the media plan import control: they deduplicate imported spot rows and flag
' conflicting codes, build a text list of import fields, and store a per-user "skip template step"
' preference. CheckSpots reads a table with lowercase column names and returns a new table built
' by Init_mDTspots, leaving the input rows unchanged. The header button handler writes the
' preference as "true" or "false" text under the same layout key that GetDontShow1stStep reads.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraWizard
Imports MyTSpLibObj.ImportMediaPlan
Imports MyTSpLibObj.Utils

Partial Public Class ucMediaPlanImport
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "private funx"
    Private Class clsWizardResults
        Public HasError As Boolean
        Public Message As String = ""
    End Class

    ''' <summary>
    ''' Merges rows that match on all four of name, duration, code and broadcast_id into one output
    ''' row with an id counting up from 1. It then flags every merged row whose non-empty code or
    ''' broadcast_id also appears on another merged row.
    ''' </summary>
    Private Function CheckSpots(ByRef mDT As DataTable) As DataTable
        Dim mDTout = Init_mDTspots()

        Dim mSpotName As String
        Dim mSpotCode As String
        Dim mBroadcast_id As String
        Dim mSpotDuration As Integer
        Dim mDupIDs As New List(Of String)
        Dim mDupReqNumbers As New List(Of String)
        Dim dr As DataRow
        Dim ID = 0


        For Each dtRow As DataRow In mDT.Rows

            ' Null cells become "" or 0, so they still match in the filter; empty codes and
            ' broadcast ids are never collected and never flagged.
            mSpotName = IsNull(dtRow("SpotName".ToLower), "")
            mSpotCode = IsNull(dtRow("SpotCode".ToLower), "")
            mBroadcast_id = IsNull(dtRow("broadcast_id".ToLower), "")
            mSpotDuration = IsNull(dtRow("SpotDuration".ToLower), 0)

            ' Quotes are doubled so that values containing apostrophes do not break the filter
            ' expression.
            mDTout.DefaultView.RowFilter = $"spotname = '{mSpotName.Replace("'", "''")}' and spotduration = {mSpotDuration} and spotcode = '{mSpotCode.Replace("'", "''")}' and broadcast_id = '{mBroadcast_id.Replace("'", "''")}'"

            If mDTout.DefaultView.Count = 0 Then
                ID += 1
                dr = mDTout.NewRow
                dr("SpotName".ToLower) = mSpotName
                dr("SpotCode".ToLower) = mSpotCode
                dr("broadcast_id".ToLower) = mBroadcast_id
                dr("SpotDuration".ToLower) = mSpotDuration
                dr("id".ToLower) = ID
                dr("hasissues") = False
                mDTout.Rows.Add(dr)

                ' Each list holds every value once, so each shared value is checked only once
                ' below.
                If mSpotCode <> "" Then
                    If Not mDupIDs.Contains(mSpotCode) Then
                        mDupIDs.Add(mSpotCode)
                    End If
                End If

                If mBroadcast_id <> "" Then
                    If Not mDupReqNumbers.Contains(mBroadcast_id) Then
                        mDupReqNumbers.Add(mBroadcast_id)
                    End If
                End If
            End If
        Next

        ' Example: rows (A, 30, X1, B1) and (A, 15, X1, B2) stay separate, and both get "2 records
        ' with same SpotCode [X1]".
        For Each Itm In mDupIDs

            mDTout.DefaultView.RowFilter = $"spotcode = '{Itm.Replace("'", "''")}'"

            If mDTout.DefaultView.Count > 1 Then
                For i = 0 To mDTout.DefaultView.Count - 1
                    mDTout.DefaultView(i)("hasissues") = True
                    mDTout.DefaultView(i)("issues") = $"{mDTout.DefaultView.Count} records with same SpotCode [{Itm}]"
                Next
            End If

        Next

        ' This pass runs after the code pass, so on a row with both conflicts the broadcast_id
        ' message replaces the code message.
        For Each Itm In mDupReqNumbers

            mDTout.DefaultView.RowFilter = $"broadcast_id = '{Itm.Replace("'", "''")}'"
            If mDTout.DefaultView.Count > 1 Then
                For i = 0 To mDTout.DefaultView.Count - 1
                    mDTout.DefaultView(i)("hasissues") = True
                    mDTout.DefaultView(i)("issues") = $"{mDTout.DefaultView.Count} records with same broadcast_id [{Itm}]"
                Next
            End If
        Next

        ' Clears the last filter so the caller's default view shows all rows.
        mDTout.DefaultView.RowFilter = ""

        Return mDTout

    End Function

    ''' <summary>
    ''' Writes one line per field from InitMPfields, marking it Mandatory when its flag is True;
    ''' each line ends in CRLF, and an empty dictionary gives "".
    ''' </summary>
    Private Function GetFields() As String
        Dim mFields As Dictionary(Of String, Boolean) = InitMPfields()
        Dim mText As String = ""

        For Each Itm In mFields
            If Itm.Value Then
                mText &= $"{Itm.Key} - Mandatory{vbCrLf}"
            Else
                mText &= $"{Itm.Key} - Optional{vbCrLf}"
            End If
        Next

        Return mText
    End Function

    Private Sub XtraTabControl1_CustomHeaderButtonClick(
    ByVal sender As Object,
    ByVal e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles XtraTabControl_Template.CustomHeaderButtonClick
        ' Tag acts as a toggle: True means this click hides the step. After saving, the caption
        ' and Tag flip so the next click undoes it.
        If e.Button.Tag Then
            MyTSpLibObj.Utils.ModuleUtils.LayoutWrite(oUser, "ImportMediaPlan_settings", "DontShow1stStep", oUser.u_ID, "true")
            XtraTabControl_Template.CustomHeaderButtons(0).Caption = " Always show template step "
            XtraTabControl_Template.CustomHeaderButtons(0).Tag = False
        Else
            MyTSpLibObj.Utils.ModuleUtils.LayoutWrite(oUser, "ImportMediaPlan_settings", "DontShow1stStep", oUser.u_ID, "false")
            XtraTabControl_Template.CustomHeaderButtons(0).Caption = " Don't show template step anymore  "
            XtraTabControl_Template.CustomHeaderButtons(0).Tag = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the stored text is "true" in any letter case; a missing or empty
    ''' setting gives False.
    ''' </summary>
    Private Function GetDontShow1stStep() As Boolean
        GetDontShow1stStep = False
        Dim mTxt As String = ""
        MyTSpLibObj.Utils.ModuleUtils.LayoutRead(oUser, "ImportMediaPlan_settings", "DontShow1stStep", oUser.u_ID, mTxt)
        If Not IsDBNullOrNothingOrEmpty(mTxt) AndAlso mTxt.ToLower = "true" Then
            Return True
        End If
    End Function

#End Region

    Public Delegate Sub OnCloseCancelEventHandler()
    Public Delegate Sub OnCloseFinishEventHandler()

End Class
